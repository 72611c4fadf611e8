Namespace My

    ''' <summary>
    ''' The application framework's start: frmMain is the main form and FrmSplashScreen the splash
    ''' screen; settings are saved on exit and the program ends when the main form closes.
    ''' </summary>
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThrough()>
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThrough()>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ZalroVio.My.Forms.frmMain
        End Sub

        <Global.System.Diagnostics.DebuggerStepThrough()>
        Protected Overrides Sub OnCreateSplashScreen()
            Me.SplashScreen = Global.ZalroVio.My.Forms.FrmSplashScreen
        End Sub

        ''' <summary>
        ''' The framework skips the splash screen for /nosplash or -nosplash; frmMain then must not
        ''' hide it.
        ''' </summary>
        Protected Overrides Function OnInitialize(commandLineArgs As Global.System.Collections.ObjectModel.ReadOnlyCollection(Of String)) As Boolean
            For Each arg As String In commandLineArgs
                If String.Equals(arg, "/nosplash", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(arg, "-nosplash", StringComparison.OrdinalIgnoreCase) Then
                    m_DontShowInitialSplashScreen = True
                End If
            Next
            Return MyBase.OnInitialize(commandLineArgs)
        End Function

    End Class

End Namespace

''' <summary>
''' Start-up switches that frmMain reads.
''' </summary>
Friend Module StartupOptions
    Friend m_SilentRun As Boolean
    Friend m_DontShowInitialSplashScreen As Boolean
End Module
