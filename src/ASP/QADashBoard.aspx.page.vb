Namespace ASP
    Public Class quality_qadashboard_aspx
        Inherits Global.Quality_QADashBoard
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Sub New()
            ' The virtual path is assigned on every instance, but the string resource and file
            ' dependency list below are built only by the first instance created and then kept in
            ' the shared fields for all later requests.
            Me.AppRelativeVirtualPath = "~/Quality/QADashBoard.aspx"
            If Not __initialized Then
                ' Holds the page's static markup text; the two resource-based literal controls
                ' later read slices of it by offset and length.
                __stringResource = Me.ReadStringResource()
                Dim dependencies As String() = New String(7) {}
                dependencies(0) = "~/Quality/QADashBoard.aspx"
                dependencies(1) = "~/Quality/QAHome.master"
                dependencies(2) = "~/Quality/QAHome.master.vb"
                dependencies(3) = "~/UIComponents/Alerts.ascx"
                dependencies(4) = "~/UIComponents/Alerts.ascx.vb"
                dependencies(5) = "~/UIComponents/ToolBar.ascx"
                dependencies(6) = "~/UIComponents/ToolBar.ascx.vb"
                dependencies(7) = "~/Quality/QADashBoard.aspx.vb"
                ' Wraps the eight paths once so that FrameworkInitialize can attach the same
                ' dependency object to every instance without rebuilding it.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False turns off name-based event wiring, so Page_Load in the code-behind runs
        ''' only because it is bound with Handles Me.Load.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            ' Emits 672 characters of the string resource starting at offset 0, that is characters
            ' 0 through 671, as the Masterhead content.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 672, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control2(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            <div class=""divNormalMessage"">" & vbCrLf & "                Processing.. Please Wait...</div>" & vbCrLf & "        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivLoadMessage() As System.Web.UI.UpdateProgress
            ' The progress indicator is built only from this method, and its template runs each
            ' time the indicator instantiates its content during an asynchronous postback.
            Dim progress As New System.Web.UI.UpdateProgress()
            ' Stores the control in the page field so that code-behind can reach the indicator by
            ' this name.
            divLoadMessage = progress
            progress.TemplateControl = Me
            progress.ProgressTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control2))
            progress.ID = "divLoadMessage"
            Return progress
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control3(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            ' Continues the same resource right after the header slice: offset 672, length 73,
            ' covering characters 672 through 744.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(672, 73, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlUpdatePanel1() As System.Web.UI.UpdatePanel
            Dim panel As New System.Web.UI.UpdatePanel()
            UpdatePanel1 = panel
            panel.TemplateControl = Me
            ' The panel's content is the resource slice built by __BuildControl__control3, so a
            ' partial postback re-renders only that text region.
            panel.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control3))
            panel.ID = "UpdatePanel1"
            Return panel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControlContent2(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            ' The progress indicator is added before the update panel, so it renders above the
            ' panel in the content area.
            parser.AddParsedSubObject(__BuildControldivLoadMessage())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlUpdatePanel1())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As quality_qadashboard_aspx)
            __ctrl.Title = ""
            __ctrl.MasterPageFile = "~/Quality/QAHome.master"
            ' Culture is set up here, after the master page file is assigned and before any
            ' content template is registered.
            Me.InitializeCulture()
            Me.AddContentTemplate("Masterhead", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlContent1)))
            ' The keys passed to AddContentTemplate have to match ContentPlaceHolder IDs in
            ' QAHome.master for the content to be placed.
            Me.AddContentTemplate("DoctorContentPlaceHolder", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlContent2)))
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' The resource pointer is set before the control tree is built, because the
            ' resource-based literals created during the build read from it.
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            ' Registers the shared dependency list built in the constructor with this page
            ' instance.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so form, query string and cookie values are checked
            ' when the page code first reads them.
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1574502282
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' Delegates request processing unchanged to the base page.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
