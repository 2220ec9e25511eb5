Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class ip_fixedheaddetails_aspx
        Inherits Global.IP_FixedHeadSelection

        Private Shared initialized As Boolean
        Private Shared stringResource As Object
        Private Shared fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/IP/FixedHeadDetails.aspx"
            If Not initialized Then
                stringResource = Me.ReadStringResource()
                Dim dependencies As String() = New String(1) {}
                dependencies(0) = "~/IP/FixedHeadDetails.aspx"
                dependencies(1) = "~/IP/FixedHeadDetails.aspx.vb"
                fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildViewportMeta() As HtmlMeta
            Dim meta As New HtmlMeta()
            meta.Content = "width=device-width, initial-scale=1.0, maximum-scale=1.0, user-scalable=0"
            meta.Name = "viewport"
            Return meta
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildTitle() As HtmlTitle
            Dim titleCtrl As New HtmlTitle()
            Dim parser As IParserAccessor = titleCtrl
            parser.AddParsedSubObject(New LiteralControl("Fixed Head Details"))
            Return titleCtrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildStyleLink() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/EMRStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildPatientRecordLink() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/EMRPatientRecord.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildHead() As HtmlHead
            Dim headCtrl As New HtmlHead("head")
            Dim meta As HtmlMeta = BuildViewportMeta()
            Dim titleCtrl As HtmlTitle
            Dim styleLink, recordLink As HtmlLink
            Dim parser As IParserAccessor = headCtrl
            parser.AddParsedSubObject(meta)
            titleCtrl = BuildTitle()
            parser.AddParsedSubObject(titleCtrl)
            styleLink = BuildStyleLink()
            parser.AddParsedSubObject(styleLink)
            recordLink = BuildPatientRecordLink()
            parser.AddParsedSubObject(recordLink)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 3254, True))
            Return headCtrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildScriptManager1() As ScriptManager
            Dim ctrl As New ScriptManager()
            ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildHidResult() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            hidResult = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "hidResult"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildHeaderTemplate(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3254, 1040, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildItemLiteral() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(4, 3)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "               <tr >" & vbCrLf & "              <td style=""width: 5%;"" >" & vbCrLf & "                  ")
            literal.SetStaticString(1, vbCrLf & "              </td>" & vbCrLf & "              <td style=""width: 10%;"" >" & vbCrLf & "               ")
            literal.SetStaticString(2, vbCrLf & "              </td>" & vbCrLf & "                <td style=""width: 10%;"" >" & vbCrLf & "               ")
            literal.SetStaticString(3, vbCrLf & "              </td>" & vbCrLf & "              <td style=""width: 10%; text-align :left; "" >" & vbCrLf & "              ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control10
            Return literal
        End Function

        Public Sub __DataBind__control10(sender As Object, e As System.EventArgs)
            Dim container As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, System.Convert.ToString(container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(1, System.Convert.ToString(container.DataItem("PCC_DESC"), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(2, System.Convert.ToString(container.DataItem("PCC_ALIAS"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildOrderTextBox() As TextBox
            Dim ctrl As New TextBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtpcnorder"
            ctrl.MaxLength = 3
            ctrl.CssClass = "hello"
            CType(ctrl, IAttributeAccessor).SetAttribute("OnKeyPress", " return NumbersOnly(event)")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align:right;width:70%;")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control11
            Return ctrl
        End Function

        Public Sub __DataBinding__control11(sender As Object, e As System.EventArgs)
            Dim container As RepeaterItem
            Dim ctrl As TextBox = CType(sender, TextBox)
            container = CType(ctrl.BindingContainer, RepeaterItem)
            ctrl.Text = System.Convert.ToString(Me.Eval("PCN_ORDER"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildCodeHidden() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnpccode"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control12
            Return ctrl
        End Function

        Public Sub __DataBinding__control12(sender As Object, e As System.EventArgs)
            Dim container As RepeaterItem
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(ctrl.BindingContainer, RepeaterItem)
            If Me.Page.GetDataItem() IsNot Nothing Then
                ctrl.Value = System.Convert.ToString(Me.Eval("PC_CODE"), System.Globalization.CultureInfo.CurrentCulture)
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildItemTemplate(container As Control)
            Dim literal As DataBoundLiteralControl = BuildItemLiteral()
            Dim orderBox As TextBox
            Dim codeHidden As HtmlInputHidden
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(literal)
            orderBox = BuildOrderTextBox()
            parser.AddParsedSubObject(orderBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "               "))
            codeHidden = BuildCodeHidden()
            parser.AddParsedSubObject(codeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "              </td>" & vbCrLf & "                               </tr>" & vbCrLf & "             "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildFooterTemplate(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "             </table>" & vbCrLf & "             "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildRptFixedHead() As Repeater
            Dim ctrl As New Repeater()
            rptfixedhead = ctrl
            ctrl.TemplateControl = Me
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildHeaderTemplate))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildItemTemplate))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildFooterTemplate))
            ctrl.ID = "rptfixedhead"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildBtnSave() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            btnsave = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnsave"
            CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "S")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 30px; width:92px;")
            ctrl.Value = "Save [Alt+S]"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildBtnClose() As Button
            Dim ctrl As New Button()
            btnclose = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnclose"
            ctrl.AccessKey = "O"
            ctrl.CssClass = "NewButton"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width:100px; height:30px")
            ctrl.Text = "Close [Alt+O]"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildContentTemplate(container As Control)
            Dim resultBox As HtmlInputText
            Dim repeaterCtrl As Repeater
            Dim saveButton As HtmlInputButton
            Dim closeButton As Button
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4294, 765, True))
            resultBox = BuildHidResult()
            parser.AddParsedSubObject(resultBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "             <div style=""width:100%;padding:10px;box-sizing:border-box;"">" & vbCrLf & "             "))
            repeaterCtrl = BuildRptFixedHead()
            parser.AddParsedSubObject(repeaterCtrl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5059, 398, True))
            saveButton = BuildBtnSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                        <td>" & vbCrLf & "                      "))
            closeButton = BuildBtnClose()
            parser.AddParsedSubObject(closeButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                </table>" & vbCrLf & "                 " & vbCrLf & "               " & vbCrLf & "                </div>" & vbCrLf & vbCrLf & "             " & vbCrLf & "                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildUpdatePanel1() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            UpdatePanel1 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildContentTemplate))
            ctrl.ID = "UpdatePanel1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildForm1() As HtmlForm
            Dim ctrl As New HtmlForm()
            form1 = ctrl
            ctrl.ID = "form1"
            Dim manager As ScriptManager
            Dim panel As UpdatePanel
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "     "))
            manager = BuildScriptManager1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "     "))
            panel = BuildUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "    " & vbCrLf & "    "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildControlTree(page As ip_fixedheaddetails_aspx)
            InitializeCulture()
            Dim headCtrl As HtmlHead
            Dim formCtrl As HtmlForm
            Dim parser As IParserAccessor = page
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            headCtrl = BuildHead()
            parser.AddParsedSubObject(headCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            formCtrl = BuildForm1()
            parser.AddParsedSubObject(formCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(stringResource, 0)
            BuildControlTree(Me)
            Me.AddWrappedFileDependencies(fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -488545864
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
