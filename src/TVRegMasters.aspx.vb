' Serves a search page for registration masters. On load, it copies the query-string values and
' the session's hospital code into hidden fields, puts DVal into the search box, and registers a
' script that calls triggerClick() once the document is ready. The shared web method GetRegMasters
' loads App_Data/RegMasters.xml and returns matching rows, filtered by hospital code, referring
' hospital and search text.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms

Public Class TV_TVRegMasters
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents ID As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents DefaultVal As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents SelVal As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' Unlike the other hidden fields, this one comes from session HoCode, not the query string.
    ''' </summary>
    Protected WithEvents hdnMHCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnRefHospital As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtSearchItem As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    ''' <summary>
    ''' A missing ID, DVal or RefHos parameter leaves its own field empty; the rest are still filled
    ''' and the search is started. Any exception is swallowed.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            ID.Value = Request("ID")
            DefaultVal.Value = Request("DVal")
            hdnMHCode.Value = Session("HoCode")
            hdnRefHospital.Value = Request("RefHos")
            ' There is no IsPostBack check, so the search box is reset from DVal on every request.
            If DefaultVal.Value <> "" Then
                txtSearchItem.Value = DefaultVal.Value
            Else
                txtSearchItem.Value = ""
            End If
            Me.RunScript("triggerClick();", True)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The key joins a timestamp to the second with a Rnd value, because RegisterClientScriptBlock
    ''' ignores a second block with the same type and key.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            ' For example, "triggerClick();" becomes "$(document).ready(function() {
            ' triggerClick();});". The final True argument always adds the script tags.
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        Me.ClientScript.RegisterClientScriptBlock(Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(1500)) _
     , Script, True)
    End Sub

    ''' <summary>
    ''' The rows of the registration masters of hospital MHCode referred by RefHospital whose RegNo or
    ''' PatientName holds SearchText, case aside; an empty SearchText returns all of them.
    ''' </summary>
    <WebMethod()>
    Public Shared Function GetRegMasters(ByVal SearchText As String, ByVal MHCode As String, ByVal RefHospital As String) As List(Of Object)
        Dim ds As New DataSet()
        ' The file is parsed again on each call, and a missing RegMasters table makes the loop
        ' fail.
        ds.ReadXml(HttpContext.Current.Server.MapPath("~/App_Data/RegMasters.xml"))
        Dim rows As New List(Of Object)
        For Each row As DataRow In ds.Tables("RegMasters").Rows
            ' With CompareMethod.Text, "ab" matches PatientName "Cabot" at position 2.
            If row("HoCode") = MHCode AndAlso row("RefHospital") = RefHospital AndAlso
                (InStr(row("RegNo"), SearchText, CompareMethod.Text) > 0 OrElse InStr(row("PatientName"), SearchText, CompareMethod.Text) > 0) Then
                ' Only RegNo and PatientName are returned for each row.
                rows.Add(New With {.RegNo = row("RegNo"), .PatientName = row("PatientName")})
            End If
        Next
        ' If no row matches, the list is empty.
        Return rows
    End Function

End Class
