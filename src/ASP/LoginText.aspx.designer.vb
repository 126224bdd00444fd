Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports System.Drawing

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class logintext_aspx
        Inherits Global.LoginText
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/LoginText.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/LoginText.aspx"
                dependencies(1) = "~/LoginText.aspx.vb"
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

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlTitle
            Dim title As New HtmlTitle()
            Dim parser As IParserAccessor = title
            parser.AddParsedSubObject(New LiteralControl(":: MelleLio : Customer HelpDesk :: ::"))
            Return title
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldynamicStyleSheet() As HtmlLink
            Dim link As New HtmlLink()
            Me.dynamicStyleSheet = link
            link.Href = "App_Themes/bank_theme1/NewCSS/css/style_IBL.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            link.ID = "dynamicStyleSheet"
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "javascripts/VirtualKeyBoard/VKB_Style.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            Dim head As New HtmlHead("head")
            Me.Head1 = head
            head.ID = "Head1"
            Dim title As HtmlTitle = Me.__BuildControl__control2()
            Dim styleLink, keyboardLink As HtmlLink
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(title)
            styleLink = Me.__BuildControldynamicStyleSheet()
            parser.AddParsedSubObject(styleLink)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 306, True))
            keyboardLink = Me.__BuildControl__control3()
            parser.AddParsedSubObject(keyboardLink)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(306, 904, True))
            Return head
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlvldSummary() As ValidationSummary
            Dim summary As New ValidationSummary()
            Me.vldSummary = summary
            summary.ApplyStyleSheetSkin(Me)
            summary.ID = "vldSummary"
            summary.DisplayMode = ValidationSummaryDisplayMode.BulletList
            summary.ShowMessageBox = True
            summary.ShowSummary = False
            summary.HeaderText = "Please refer following error(s)."
            Return summary
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxlblHeading() As Label
            Dim lbl As New Label()
            Me.uxlblHeading = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.CssClass = "l-text"
            lbl.ID = "uxlblHeading"
            lbl.Text = ""
            Return lbl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxlblHeading1() As Label
            Dim lbl As New Label()
            Me.uxlblHeading1 = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.CssClass = "l-text"
            lbl.ID = "uxlblHeading1"
            lbl.Text = ""
            Return lbl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                Subtext" & vbCrLf & "                            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As BoundField
            Dim field As New BoundField()
            field.DataField = "Subtext"
            field.SortExpression = "Subtext"
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control5(ByVal columns As DataControlFieldCollection)
            Dim field As BoundField = Me.__BuildControl__control6()
            columns.Add(field)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxSubGrid1() As GridView
            Dim grid As New GridView()
            Me.uxSubGrid1 = grid
            grid.ApplyStyleSheetSkin(Me)
            grid.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control4))
            grid.ID = "uxSubGrid1"
            grid.AutoGenerateColumns = False
            grid.Width = New Unit(100.0, UnitType.Percentage)
            grid.EnableTheming = False
            grid.GridLines = GridLines.None
            grid.CellSpacing = 8
            Me.__BuildControl__control5(grid.Columns)
            Return grid
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxlblHeading2() As Label
            Dim lbl As New Label()
            Me.uxlblHeading2 = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "uxlblHeading2"
            lbl.CssClass = "l-text"
            lbl.Text = ""
            Return lbl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                Subtext" & vbCrLf & "                            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As BoundField
            Dim field As New BoundField()
            field.DataField = "Subtext"
            field.SortExpression = "Subtext"
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal columns As DataControlFieldCollection)
            Dim field As BoundField = Me.__BuildControl__control9()
            columns.Add(field)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxSubGrid2() As GridView
            Dim grid As New GridView()
            Me.uxSubGrid2 = grid
            grid.ApplyStyleSheetSkin(Me)
            grid.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control7))
            grid.ID = "uxSubGrid2"
            grid.AutoGenerateColumns = False
            grid.Width = New Unit(100.0, UnitType.Percentage)
            grid.EnableTheming = False
            grid.GridLines = GridLines.None
            grid.CellSpacing = 8
            Me.__BuildControl__control8(grid.Columns)
            Return grid
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxbtnLogin() As Button
            Dim btn As New Button()
            Me.uxbtnLogin = btn
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "uxbtnLogin"
            btn.Text = "Login"
            DirectCast(btn, IAttributeAccessor).SetAttribute("class", "submit")
            DirectCast(btn, IAttributeAccessor).SetAttribute("style", "width: 100px;" & vbCrLf & "                    height: 30px;")
            Return btn
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxMessageInfo() As Label
            Dim lbl As New Label()
            Me.uxMessageInfo = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "uxMessageInfo"
            lbl.Text = "Label"
            lbl.Width = New Unit(100.0, UnitType.Percentage)
            lbl.Font.Bold = True
            lbl.ForeColor = Color.Red
            lbl.Visible = False
            DirectCast(lbl, IAttributeAccessor).SetAttribute("Style", "margin-top: 0px;")
            Return lbl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxSecureInfo() As Label
            Dim lbl As New Label()
            Me.uxSecureInfo = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "uxSecureInfo"
            lbl.Width = New Unit(100.0, UnitType.Percentage)
            lbl.Text = ""
            lbl.ForeColor = Color.FromArgb(229, 241, 254)
            lbl.EnableViewState = False
            Return lbl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim form As New HtmlForm()
            Me.form1 = form
            form.ID = "form1"
            Dim summary As ValidationSummary
            Dim heading, heading1 As Label
            Dim subGrid1 As GridView
            Dim heading2 As Label
            Dim subGrid2 As GridView
            Dim loginButton As Button
            Dim messageInfo, secureInfo As Label
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            summary = Me.__BuildControlvldSummary()
            parser.AddParsedSubObject(summary)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1210, 390, True))
            heading = Me.__BuildControluxlblHeading()
            parser.AddParsedSubObject(heading)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1600, 318, True))
            heading1 = Me.__BuildControluxlblHeading1()
            parser.AddParsedSubObject(heading1)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <br />" & vbCrLf & "                        "))
            subGrid1 = Me.__BuildControluxSubGrid1()
            parser.AddParsedSubObject(subGrid1)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1918, 298, True))
            heading2 = Me.__BuildControluxlblHeading2()
            parser.AddParsedSubObject(heading2)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <br/>" & vbCrLf & "                 "))
            subGrid2 = Me.__BuildControluxSubGrid2()
            parser.AddParsedSubObject(subGrid2)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                </tr>" & vbCrLf & "            </table>" & vbCrLf & "            </div>" & vbCrLf & "             <div style=""text-align: center; margin: 10px 0px; float: right;"">" & vbCrLf & "                " & vbCrLf & "                "))
            loginButton = Me.__BuildControluxbtnLogin()
            parser.AddParsedSubObject(loginButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "            " & vbCrLf & "                "))
            messageInfo = Me.__BuildControluxMessageInfo()
            parser.AddParsedSubObject(messageInfo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "            " & vbCrLf & "            <table align=""center"">" & vbCrLf & "                <tr>" & vbCrLf & "                    "))
            secureInfo = Me.__BuildControluxSecureInfo()
            parser.AddParsedSubObject(secureInfo)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2216, 318, False))
            Return form
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal page As logintext_aspx)
            page.Theme = "bank_theme1"
            Me.InitializeCulture()
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = page
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html>" & vbCrLf))
            head = Me.__BuildControlHead1()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            form = Me.__BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -2095859353
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
