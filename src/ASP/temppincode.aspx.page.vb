' Builds the complete control tree of the PIN logon page at ~/logins/temppincode.aspx at runtime,
' and passes each request on to the base page class. FrameworkInitialize points the page at a
' shared string resource. __BuildControlTree then assembles the HTML head and form in document
' order, calling one builder per control and adding markup literals and resource slices between
' them. Each builder stores its control in the matching page field, so handlers in the base class
' work on these instances. Three timers and the logon button are registered with the ajax manager,
' so each of their postbacks refreshes only StatusLabel.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP

    ''' <summary>
    ''' Assigns every named control to a field inherited from logins_temppincode, so the base class
    ''' reaches the live instances through those fields.
    ''' </summary>
    Public Class logins_temppincode_aspx
        Inherits Global.logins_temppincode

        ''' <summary>
        ''' Set by the first constructor run. Later instances skip the resource read and the
        ''' dependency setup and reuse the two shared objects below.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' String resource that holds the page's static markup. FrameworkInitialize points each
        ''' instance at it so CreateResourceBasedLiteralControl can cut slices out of it by offset
        ''' and length.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped list of the .aspx file and its .vb file, attached to every instance in
        ''' FrameworkInitialize as the page's file dependencies.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/logins/temppincode.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' New String(1) gives two slots, indexes 0 and 1, one for each dependency path.
                Dim dependencies As String() = New String(1) {}
                dependencies(0) = "~/logins/temppincode.aspx"
                dependencies(1) = "~/logins/temppincode.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' False turns off name-based wiring of page events such as Page_Load, so a handler runs
        ''' only if it is attached explicitly with Handles or AddHandler.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlLink
            Dim link As New HtmlLink()
            CType(link, IAttributeAccessor).SetAttribute("rel", "shortcut icon")
            CType(link, IAttributeAccessor).SetAttribute("type", "image/x-icon")
            ' The "~" path is resolved against the application root. The script and image paths
            ' below start with "/" and point at the site root instead, which differs when the
            ' application runs in a virtual directory.
            link.Href = "~/images/favicon.ico"
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "~/App_Themes/stylesheet-8000.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlTitle
            ' Empty title element; if the page's Title property is set, that value fills it when
            ' the head renders.
            Return New HtmlTitle()
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllitHead() As Literal
            ' Empty Literal placed right after the title, so any text assigned to litHead.Text is
            ' emitted inside the head.
            Dim literalControl As New Literal()
            litHead = literalControl
            literalControl.ID = "litHead"
            Return literalControl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadCodeBlock1() As Global.Telerik.Web.UI.RadCodeBlock
            Dim codeBlock As New Global.Telerik.Web.UI.RadCodeBlock()
            RadCodeBlock1 = codeBlock
            codeBlock.ID = "RadCodeBlock1"
            Dim parser As IParserAccessor = codeBlock
            ' The code block's only content is the resource slice at offset 0 with length 260; the
            ' next slice starts at 260.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 260, True))
            Return codeBlock
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            ' Head children are added in the order they render: icon, stylesheet, the two script
            ' tags, title, litHead, resource text from 260 to 891, then the code block.
            Dim head As New HtmlHead("head")
            Head1 = head
            head.ID = "Head1"
            Dim iconLink As HtmlLink = __BuildControl__control2()
            Dim styleLink As HtmlLink
            Dim title As HtmlTitle
            Dim headLiteral As Literal
            Dim codeBlock As Global.Telerik.Web.UI.RadCodeBlock
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(iconLink)
            styleLink = __BuildControl__control3()
            parser.AddParsedSubObject(styleLink)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/jquery-1.9.1.min.js""></script>" & vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/cs_library-8136.min.js""></script>" & vbCrLf & "    "))
            title = __BuildControl__control4()
            parser.AddParsedSubObject(title)
            headLiteral = __BuildControllitHead()
            parser.AddParsedSubObject(headLiteral)
            ' Offsets chain with no gap: 260 + 631 = 891, which is where the first slice inside
            ' the form begins.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(260, 631, True))
            codeBlock = __BuildControlRadCodeBlock1()
            parser.AddParsedSubObject(codeBlock)
            Return head
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadScriptManager1() As Global.Telerik.Web.UI.RadScriptManager
            Dim scriptManager As New Global.Telerik.Web.UI.RadScriptManager()
            RadScriptManager1 = scriptManager
            scriptManager.ID = "RadScriptManager1"
            ' The value is in seconds, so an async postback may run for up to 3600 s, one hour,
            ' before it times out.
            scriptManager.AsyncPostBackTimeout = 3600
            Return scriptManager
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTimer1() As Global.System.Web.UI.Timer
            ' All three timers start disabled, so none posts back until its Enabled property is
            ' set to True. Interval is in milliseconds.
            Dim timer As New Global.System.Web.UI.Timer()
            Timer1 = timer
            timer.ID = "Timer1"
            ' 60000 ms is one tick per minute once enabled.
            timer.Interval = 60000
            timer.Enabled = False
            Return timer
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTimer2() As Global.System.Web.UI.Timer
            Dim timer As New Global.System.Web.UI.Timer()
            Timer2 = timer
            timer.ID = "Timer2"
            ' 5000 ms is one tick every five seconds once enabled.
            timer.Interval = 5000
            timer.Enabled = False
            Return timer
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTimer3() As Global.System.Web.UI.Timer
            Dim timer As New Global.System.Web.UI.Timer()
            Timer3 = timer
            timer.ID = "Timer3"
            ' 2000 ms is one tick every two seconds once enabled.
            timer.Interval = 2000
            timer.Enabled = False
            Return timer
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As Global.Telerik.Web.UI.AjaxUpdatedControl
            ' Each ajax setting gets its own AjaxUpdatedControl instance, even though all four
            ' settings target the same StatusLabel.
            Dim updated As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updated.ControlID = "StatusLabel"
            Return updated
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal ctrl As Global.Telerik.Web.UI.AjaxUpdatedControlsCollection)
            ctrl.Add(__BuildControl__control8())
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As Global.Telerik.Web.UI.AjaxSetting
            Dim setting As New Global.Telerik.Web.UI.AjaxSetting()
            ' An async postback from Timer1 re-renders StatusLabel alone, not the whole page.
            setting.AjaxControlID = "Timer1"
            __BuildControl__control7(setting.UpdatedControls)
            Return setting
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updated As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updated.ControlID = "StatusLabel"
            Return updated
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal ctrl As Global.Telerik.Web.UI.AjaxUpdatedControlsCollection)
            ctrl.Add(__BuildControl__control11())
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As Global.Telerik.Web.UI.AjaxSetting
            Dim setting As New Global.Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "Timer2"
            __BuildControl__control10(setting.UpdatedControls)
            Return setting
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updated As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updated.ControlID = "StatusLabel"
            Return updated
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal ctrl As Global.Telerik.Web.UI.AjaxUpdatedControlsCollection)
            ctrl.Add(__BuildControl__control14())
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As Global.Telerik.Web.UI.AjaxSetting
            Dim setting As New Global.Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "Timer3"
            __BuildControl__control13(setting.UpdatedControls)
            Return setting
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updated As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updated.ControlID = "StatusLabel"
            Return updated
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal ctrl As Global.Telerik.Web.UI.AjaxUpdatedControlsCollection)
            ctrl.Add(__BuildControl__control17())
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As Global.Telerik.Web.UI.AjaxSetting
            Dim setting As New Global.Telerik.Web.UI.AjaxSetting()
            ' A click on LogonButton also refreshes only StatusLabel, so a logon attempt updates
            ' the status text without a full page reload.
            setting.AjaxControlID = "LogonButton"
            __BuildControl__control16(setting.UpdatedControls)
            Return setting
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control5(ByVal ctrl As Global.Telerik.Web.UI.AjaxSettingsCollection)
            ctrl.Add(__BuildControl__control6())
            ctrl.Add(__BuildControl__control9())
            ctrl.Add(__BuildControl__control12())
            ctrl.Add(__BuildControl__control15())
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadAjaxManager1() As Global.Telerik.Web.UI.RadAjaxManager
            Dim ajaxManager As New Global.Telerik.Web.UI.RadAjaxManager()
            RadAjaxManager1 = ajaxManager
            ' The theme skin is applied before the ID and settings are assigned, so the values set
            ' here override any that come from the skin.
            ajaxManager.ApplyStyleSheetSkin(Me)
            ajaxManager.ID = "RadAjaxManager1"
            ' Set through IAttributeAccessor, so the value lands in the control's attribute
            ' collection rather than in the RadScriptManager timeout property set earlier.
            CType(ajaxManager, IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
            __BuildControl__control5(ajaxManager.AjaxSettings)
            Return ajaxManager
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDialogTitleLabel() As Label
            Dim label As New Label()
            DialogTitleLabel = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "DialogTitleLabel"
            Return label
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlLogo() As HtmlImage
            Dim image As New HtmlImage()
            Logo = image
            image.ID = "Logo"
            image.Src = "/images/logos/dialog_logo.png"
            image.Alt = ""
            image.Border = 0
            Return image
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlLoginLabel() As Label
            Dim label As New Label()
            LoginLabel = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "LoginLabel"
            label.Visible = True
            label.Text = ""
            label.Height = New Unit(15.0R, UnitType.Pixel)
            Return label
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlPinCode() As TextBox
            Dim textBox As New TextBox()
            PinCode = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "PinCode"
            textBox.Width = New Unit(248.0R, UnitType.Pixel)
            ' Password mode masks the PIN as it is typed, and ASP.NET does not write a password
            ' box's value back into the page after a postback.
            textBox.TextMode = Global.System.Web.UI.WebControls.TextBoxMode.Password
            textBox.AutoCompleteType = Global.System.Web.UI.WebControls.AutoCompleteType.Disabled
            ' Autocomplete is turned off twice: through AutoCompleteType and as a raw
            ' autocomplete="off" attribute.
            CType(textBox, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ' Enter (keyCode 13) calls the client function clickLogonButton and returns false.
            ' Returning false stops the browser's default form submit, so the logon goes through
            ' that function instead.
            CType(textBox, IAttributeAccessor).SetAttribute("onkeydown", "if (event.keyCode == 13) { clickLogonButton(); return false; }")
            Return textBox
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlLogonButton() As LinkButton
            Dim button As New LinkButton()
            LogonButton = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "LogonButton"
            button.CssClass = "stLink2"
            button.Text = "Logon"
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlStatusLabel() As Label
            Dim label As New Label()
            StatusLabel = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "StatusLabel"
            label.Visible = True
            ' Text is cleared first, and then the literal child below replaces it, because a Label
            ' turns a parsed literal into its Text. The label therefore starts out showing
            ' "Status: Awaiting Login".
            label.Text = ""
            label.Height = New Unit(15.0R, UnitType.Pixel)
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl("Status: Awaiting Login"))
            Return label
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim form As New HtmlForm()
            ' Form children follow page order. The script manager comes first so it exists before
            ' the timers and ajax manager that depend on it, then the timers and ajax manager,
            ' then the visible dialog built from resource slices and controls.
            form1 = form
            form.ID = "form1"
            Dim scriptManager As Global.Telerik.Web.UI.RadScriptManager
            Dim logonButtonControl As LinkButton
            Dim statusLabelControl As Label
            Dim timer1Control, timer2Control, timer3Control As Global.System.Web.UI.Timer
            Dim ajaxManager As Global.Telerik.Web.UI.RadAjaxManager
            Dim dialogTitle As Label
            Dim logoImage As HtmlImage
            Dim loginLabelControl As Label
            Dim pinCodeBox As TextBox
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            scriptManager = __BuildControlRadScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            timer1Control = __BuildControlTimer1()
            parser.AddParsedSubObject(timer1Control)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            timer2Control = __BuildControlTimer2()
            parser.AddParsedSubObject(timer2Control)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            timer3Control = __BuildControlTimer3()
            parser.AddParsedSubObject(timer3Control)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            ajaxManager = __BuildControlRadAjaxManager1()
            parser.AddParsedSubObject(ajaxManager)
            ' The resource slices continue the chain: 891+514=1405, 1405+472=1877, 1877+520=2397,
            ' 2397+392=2789, 2789+438=3227. Changing any length shifts every later offset.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(891, 514, True))
            dialogTitle = __BuildControlDialogTitleLabel()
            parser.AddParsedSubObject(dialogTitle)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1405, 472, True))
            logoImage = __BuildControlLogo()
            parser.AddParsedSubObject(logoImage)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1877, 520, True))
            loginLabelControl = __BuildControlLoginLabel()
            parser.AddParsedSubObject(loginLabelControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2397, 392, True))
            pinCodeBox = __BuildControlPinCode()
            parser.AddParsedSubObject(pinCodeBox)
            ' A non-breaking space separates the PIN box from the logon link.
            parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                                        "))
            logonButtonControl = __BuildControlLogonButton()
            parser.AddParsedSubObject(logonButtonControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2789, 438, True))
            statusLabelControl = __BuildControlStatusLabel()
            parser.AddParsedSubObject(statusLabelControl)
            ' These end tags close elements opened in the resource text above, so the slices and
            ' this literal must stay in step.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <br />" & vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        </table>" & vbCrLf & "                    </div>" & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "    </div>" & vbCrLf))
            Return form
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal ctrl As logins_temppincode_aspx)
            ' View state is encrypted on every response, whether or not any control asks for it.
            ctrl.ViewStateEncryptionMode = Global.System.Web.UI.ViewStateEncryptionMode.Always
            ' InitializeCulture runs before any control is created, so the culture is already in
            ' place for the tree built below.
            Me.InitializeCulture()
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = ctrl
            ' Top-level order: doctype and html start tag, head, body start tag, form, then the
            ' body and html end tags.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = __BuildControlHead1()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body class=""BaseColor"">" & vbCrLf))
            form = __BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl("            " & vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Must come before __BuildControlTree, because every CreateResourceBasedLiteralControl
            ' call reads from the resource set here.
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            ' Attaches the shared dependency list that the first constructor run built.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Request validation is switched off for the page after the tree exists; child
            ' controls left at Inherit follow this setting.
            Me.ValidateRequestMode = Global.System.Web.UI.ValidateRequestMode.Disabled
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' Fixed hash that identifies this page type; ASP.NET uses the page's type hash when it
            ' checks posted view state.
            Return 1640600538
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            ' Adds no handling of its own; the base page runs the whole request lifecycle.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
