' Builds the server control tree of the password reset portal setup-complete page for each page
' instance: FrameworkInitialize points the page at a shared string resource, then
' __BuildControlTree assembles the document from literal markup, a head and a form, each built by
' its own helper that also stores the control in the matching page field. Static fields filled by
' the first instance hold the string resource and the file dependency list for every later
' instance. Long markup spans come from slices of that resource, so the pointer must be set before
' the tree is built.
Namespace ASP
    Public Class admin_passwordresetportal_setupcomplete_aspx
        Inherits Global.admin_passwordresetportal_setupcomplete

        ''' <summary>
        ''' Set once by the first instance's constructor; later instances skip the loading block and
        ''' reuse the two shared fields below.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            ' Assigned on every instance, outside the one-time block, so each page object carries
            ' its own app-relative path.
            Me.AppRelativeVirtualPath = "~/admin/passwordresetportal/setupcomplete.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' The list names the markup file and its code-behind file, so an edit to either
                ' one makes the runtime rebuild this page.
                Dim dependencies(1) As String
                dependencies(0) = "~/admin/passwordresetportal/setupcomplete.aspx"
                dependencies(1) = "~/admin/passwordresetportal/setupcomplete.aspx.vb"
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False turns off name-based wiring of Page_Load and similar methods, which is
        ''' why the code-behind attaches its handler with a Handles clause.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildStyleSheetLink() As System.Web.UI.HtmlControls.HtmlLink
            ' The ~ prefix is resolved against the application root when the link renders.
            Dim link As System.Web.UI.HtmlControls.HtmlLink = New System.Web.UI.HtmlControls.HtmlLink()
            link.Href = "~/App_Themes/stylesheet-8000.css"
            ' HtmlLink has no typed properties for rel and type, so both are written as plain
            ' attributes.
            DirectCast(link, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildTitle() As System.Web.UI.HtmlControls.HtmlTitle
            Return New System.Web.UI.HtmlControls.HtmlTitle()
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllitHead() As System.Web.UI.WebControls.Literal
            Dim literal As System.Web.UI.WebControls.Literal = New System.Web.UI.WebControls.Literal()
            ' Storing the control in the page field lets Page_Load set litHead.Text; until then
            ' the literal is empty.
            litHead = literal
            literal.ID = "litHead"
            Return literal
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadCodeBlock1() As Telerik.Web.UI.RadCodeBlock
            Dim codeBlock As Telerik.Web.UI.RadCodeBlock = New Telerik.Web.UI.RadCodeBlock()
            RadCodeBlock1 = codeBlock
            codeBlock.ID = "RadCodeBlock1"
            Dim parser As System.Web.UI.IParserAccessor = codeBlock
            ' The inline script defines pageLoad, which the client AJAX library calls after the
            ' first load and after each partial postback, so the page expects a top window holding
            ' a frame named shell_frame that exposes refreshPasswordResetNodes.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        <script type=""text/javascript"">" & vbCrLf & vbCrLf & "             function pageLoad(sender, args) {" & vbCrLf & "                 top.frames['shell_frame'].refreshPasswordResetNodes('Administration');" & vbCrLf & "             }" & vbCrLf & vbCrLf & "        </script>" & vbCrLf & "    "))
            Return codeBlock
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As System.Web.UI.HtmlControls.HtmlHead
            ' Children are added in rendering order: stylesheet link, two script includes, an
            ' empty title, litHead, the first resource slice, then the code block.
            Dim head As System.Web.UI.HtmlControls.HtmlHead = New System.Web.UI.HtmlControls.HtmlHead("head")
            Head1 = head
            head.ID = "Head1"
            Dim link As System.Web.UI.HtmlControls.HtmlLink = BuildStyleSheetLink()
            Dim title As System.Web.UI.HtmlControls.HtmlTitle
            Dim literal As System.Web.UI.WebControls.Literal
            Dim codeBlock As Telerik.Web.UI.RadCodeBlock
            Dim parser As System.Web.UI.IParserAccessor = head
            parser.AddParsedSubObject(link)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <script type=""text/javascript"" src=""/App_JScript/jquery-1.9.1.min.js""></script>" & vbCrLf & "    <script type=""text/javascript"" src=""/App_JScript/cs_library-8000.min.js""></script>" & vbCrLf & "    "))
            title = BuildTitle()
            parser.AddParsedSubObject(title)
            literal = __BuildControllitHead()
            parser.AddParsedSubObject(literal)
            ' Offset 0 with length 1512 takes the first 1512 characters of the page's string
            ' resource; the main panel reads the next slice.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 1512, True))
            codeBlock = __BuildControlRadCodeBlock1()
            parser.AddParsedSubObject(codeBlock)
            Return head
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadStyleSheetManager1() As Telerik.Web.UI.RadStyleSheetManager
            Dim styleSheetManager As Telerik.Web.UI.RadStyleSheetManager = New Telerik.Web.UI.RadStyleSheetManager()
            RadStyleSheetManager1 = styleSheetManager
            styleSheetManager.ID = "RadStyleSheetManager1"
            Return styleSheetManager
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadScriptManager1() As Telerik.Web.UI.RadScriptManager
            Dim scriptManager As Telerik.Web.UI.RadScriptManager = New Telerik.Web.UI.RadScriptManager()
            RadScriptManager1 = scriptManager
            scriptManager.ID = "RadScriptManager1"
            ' AsyncPostBackTimeout is in seconds, so 3600 lets a partial postback run for up to
            ' one hour before the client stops waiting.
            scriptManager.AsyncPostBackTimeout = 3600
            Return scriptManager
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildUserNameUpdatedControl() As Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "UserName"
            ' Inline render mode wraps the refreshed control in a span rather than a div, so it
            ' does not break the line flow around it.
            updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
            Return updatedControl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildUserNameUpdatedControls(ByVal updatedControls As Telerik.Web.UI.AjaxUpdatedControlsCollection)
            updatedControls.Add(BuildUserNameUpdatedControl())
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildUserNameSetting() As Telerik.Web.UI.AjaxSetting
            Dim setting As Telerik.Web.UI.AjaxSetting = New Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "UserName"
            BuildUserNameUpdatedControls(setting.UpdatedControls)
            Return setting
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildEventLogPrivUserNameUpdatedControl() As Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "EventLogPrivUserName"
            updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
            Return updatedControl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildEventLogPrivUserNameUpdatedControls(ByVal updatedControls As Telerik.Web.UI.AjaxUpdatedControlsCollection)
            updatedControls.Add(BuildEventLogPrivUserNameUpdatedControl())
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildEventLogPrivUserNameSetting() As Telerik.Web.UI.AjaxSetting
            Dim setting As Telerik.Web.UI.AjaxSetting = New Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "EventLogPrivUserName"
            BuildEventLogPrivUserNameUpdatedControls(setting.UpdatedControls)
            Return setting
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildAjaxSettings(ByVal ajaxSettings As Telerik.Web.UI.AjaxSettingsCollection)
            ' Each control ID gets its own setting, so a request from one control never refreshes
            ' the other.
            ajaxSettings.Add(BuildUserNameSetting())
            ajaxSettings.Add(BuildEventLogPrivUserNameSetting())
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadAjaxManager1() As Telerik.Web.UI.RadAjaxManager
            Dim ajaxManager As Telerik.Web.UI.RadAjaxManager = New Telerik.Web.UI.RadAjaxManager()
            RadAjaxManager1 = ajaxManager
            ' The skin is applied before the properties below are set, so values set here take
            ' precedence over a theme skin.
            ajaxManager.ApplyStyleSheetSkin(Me)
            ajaxManager.ID = "RadAjaxManager1"
            ' Unlike the script manager's typed property, this timeout reaches the AJAX manager as
            ' a string attribute.
            DirectCast(ajaxManager, System.Web.UI.IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
            BuildAjaxSettings(ajaxManager.AjaxSettings)
            Return ajaxManager
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlImage1() As System.Web.UI.WebControls.Image
            Dim image As System.Web.UI.WebControls.Image = New System.Web.UI.WebControls.Image()
            Image1 = image
            image.ApplyStyleSheetSkin(Me)
            image.ID = "Image1"
            image.ImageUrl = "~/images/black-system-settings-16.png"
            image.ImageAlign = System.Web.UI.WebControls.ImageAlign.Baseline
            Return image
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlMainPanel() As Telerik.Web.UI.RadAjaxPanel
            Dim panel As Telerik.Web.UI.RadAjaxPanel = New Telerik.Web.UI.RadAjaxPanel()
            MainPanel = panel
            panel.ApplyStyleSheetSkin(Me)
            panel.ID = "MainPanel"
            Dim image As System.Web.UI.WebControls.Image
            Dim parser As System.Web.UI.IParserAccessor
            ' Both dimensions are 100 percent, so the panel sizes itself to its containing block.
            panel.Width = New System.Web.UI.WebControls.Unit(100.0R, System.Web.UI.WebControls.UnitType.Percentage)
            panel.Height = New System.Web.UI.WebControls.Unit(100.0R, System.Web.UI.WebControls.UnitType.Percentage)
            panel.CssClass = "mainPanel"
            parser = panel
            ' This literal opens the innerPageContainer, paddingContainer and title divs; the icon
            ' image and the second resource slice follow inside them.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                <div id=""innerPageContainer"" class=""innerPageContainer"" style=""overflow: visible;"">" & vbCrLf & "                    <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf & "                        <div class=""title"">" & vbCrLf & "                            "))
            image = __BuildControlImage1()
            parser.AddParsedSubObject(image)
            ' Starts at offset 1512, exactly where the head's slice ends, and takes 2740
            ' characters, so the two slices together cover 4252 characters of the resource.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1512, 2740, True))
            Return panel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As System.Web.UI.HtmlControls.HtmlForm
            Dim form As System.Web.UI.HtmlControls.HtmlForm = New System.Web.UI.HtmlControls.HtmlForm()
            form1 = form
            form.ID = "form1"
            Dim styleSheetManager As Telerik.Web.UI.RadStyleSheetManager
            Dim scriptManager As Telerik.Web.UI.RadScriptManager
            Dim ajaxManager As Telerik.Web.UI.RadAjaxManager
            Dim panel As Telerik.Web.UI.RadAjaxPanel
            Dim parser As System.Web.UI.IParserAccessor = form
            ' The script manager is placed ahead of the AJAX manager and the AJAX panel, which
            ' need a script manager already on the page.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        "))
            styleSheetManager = __BuildControlRadStyleSheetManager1()
            parser.AddParsedSubObject(styleSheetManager)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        "))
            scriptManager = __BuildControlRadScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        "))
            ajaxManager = __BuildControlRadAjaxManager1()
            parser.AddParsedSubObject(ajaxManager)
            ' outerPageContainer opens here and is closed by the literal added after the panel.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        <div id=""outerPageContainer"" class=""outerPageContainer"">" & vbCrLf & "            "))
            panel = __BuildControlMainPanel()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "            " & vbCrLf & "        </div>" & vbCrLf & "    "))
            Return form
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As admin_passwordresetportal_setupcomplete_aspx)
            ' View state for this page is always encrypted, whatever the individual controls
            ' request.
            __ctrl.ViewStateEncryptionMode = System.Web.UI.ViewStateEncryptionMode.Always
            ' Culture is set before any child control is created.
            InitializeCulture()
            Dim head As System.Web.UI.HtmlControls.HtmlHead
            Dim form As System.Web.UI.HtmlControls.HtmlForm
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            ' The doctype and the opening html tag are plain text; at this level only the head and
            ' the form are server controls.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = __BuildControlHead1()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            form = __BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Must run before __BuildControlTree, because the resource-based literals in the head
            ' and panel read their text through this pointer.
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            ' Adds the shared list of markup and code-behind files to this response's file
            ' dependencies.
            AddWrappedFileDependencies(__fileDependencies)
            ' ValidateInput only marks the form, query string and cookies for checking; the check
            ' runs when those collections are first read.
            Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' Fixed per page type; ASP.NET mixes this value into view state validation, so view
            ' state posted from a different page type fails to validate.
            Return 1822031256
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' Hands the request to the base page pipeline, which calls FrameworkInitialize and
            ' later raises Load.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
