Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class tv_tvregmasters_aspx
        Inherits Global.TV_TVRegMasters

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/TV/TVRegMasters.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/TV/TVRegMasters.aspx"
                dependencies(1) = "~/TV/TVRegMasters.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControlTitle() As HtmlTitle
            Dim titleControl As New HtmlTitle()
            Return titleControl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlStyleLink() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "css/style.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlIconLink() As HtmlLink
            Dim link As New HtmlLink()
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "shortcut icon")
            link.Href = "../Img/favicon.ico"
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlJqueryUiLink() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlJqueryUiLink2() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlClockLink() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../jqueryui/css/ClockStyle.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlJsStyleLink() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "js/style.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlThemeLink() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "js/theme.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlHead() As HtmlHead
            Dim headControl As New HtmlHead("head")
            Dim titleControl As HtmlTitle = __BuildControlTitle()
            Dim styleLink, iconLink, jqueryUiLink, jqueryUiLink2, clockLink, jsStyleLink, themeLink As HtmlLink
            Dim parser As IParserAccessor = headControl
            parser.AddParsedSubObject(titleControl)
            styleLink = __BuildControlStyleLink()
            parser.AddParsedSubObject(styleLink)
            iconLink = __BuildControlIconLink()
            parser.AddParsedSubObject(iconLink)
            jqueryUiLink = __BuildControlJqueryUiLink()
            parser.AddParsedSubObject(jqueryUiLink)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 87, True))
            jqueryUiLink2 = __BuildControlJqueryUiLink2()
            parser.AddParsedSubObject(jqueryUiLink2)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <script type=""text/javascript"" src=""../jqueryui/js/jquery.dataTables.js""></script>" & vbCrLf & "    <script src=""../jqueryui/js/Clock_Plug_in.min.js"" type=""text/javascript""></script>" & vbCrLf & "    "))
            clockLink = __BuildControlClockLink()
            parser.AddParsedSubObject(clockLink)
            jsStyleLink = __BuildControlJsStyleLink()
            parser.AddParsedSubObject(jsStyleLink)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <script src=""js/jquery.tickerNews.min.js"" type=""text/javascript""></script>" & vbCrLf & "    "))
            themeLink = __BuildControlThemeLink()
            parser.AddParsedSubObject(themeLink)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(87, 1831, True))
            Return headControl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlID() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            ID = hidden
            hidden.ID = "ID"
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.Value = ""
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDefaultVal() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            DefaultVal = hidden
            hidden.ID = "DefaultVal"
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.Value = ""
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSelVal() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            SelVal = hidden
            hidden.ID = "SelVal"
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.Value = ""
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnMHCode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnMHCode = hidden
            hidden.ID = "hdnMHCode"
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.Value = ""
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnRefHospital() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnRefHospital = hidden
            hidden.ID = "hdnRefHospital"
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.Value = ""
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtSearchItem() As HtmlInputText
            Dim textInput As New HtmlInputText()
            txtSearchItem = textInput
            textInput.ID = "txtSearchItem"
            DirectCast(textInput, IAttributeAccessor).SetAttribute("class", "")
            DirectCast(textInput, IAttributeAccessor).SetAttribute("type", "text")
            DirectCast(textInput, IAttributeAccessor).SetAttribute("placeholder", "Type for Searching...")
            DirectCast(textInput, IAttributeAccessor).SetAttribute("style", "width: 97%; height:30px;font-size:2em; font-weight:bold;")
            Return textInput
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim formControl As New HtmlForm()
            form1 = formControl
            formControl.ID = "form1"
            Dim idHidden, defaultValHidden, selValHidden, mhCodeHidden, refHospitalHidden As HtmlInputHidden
            Dim searchInput As HtmlInputText
            Dim parser As IParserAccessor = formControl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div style=""padding:5px; width:100%;"">" & vbCrLf & "        "))
            idHidden = __BuildControlID()
            parser.AddParsedSubObject(idHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            defaultValHidden = __BuildControlDefaultVal()
            parser.AddParsedSubObject(defaultValHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            selValHidden = __BuildControlSelVal()
            parser.AddParsedSubObject(selValHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            mhCodeHidden = __BuildControlhdnMHCode()
            parser.AddParsedSubObject(mhCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         "))
            refHospitalHidden = __BuildControlhdnRefHospital()
            parser.AddParsedSubObject(refHospitalHidden)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1918, 9, True))
            searchInput = __BuildControltxtSearchItem()
            parser.AddParsedSubObject(searchInput)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1927, 300, True))
            Return formControl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As tv_tvregmasters_aspx)
            InitializeCulture()
            Dim headControl As HtmlHead
            Dim formControl As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf))
            headControl = __BuildControlHead()
            parser.AddParsedSubObject(headControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body style=""width: 100%;zoom: 1;overflow: hidden;"">" & vbCrLf & "    "))
            formControl = __BuildControlform1()
            parser.AddParsedSubObject(formControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 540681928
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
