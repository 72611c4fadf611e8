' Startup logic for the main beam-model form: on Load it upgrades saved user settings, prepares
' shared drawing objects, restores the window, then opens a model file named on the command line
' or falls back to defaults. It then optionally downloads product info, compares the first listed
' release version with the running one, and offers to browse for it. When m_SilentRun is set, the
' file import and the update check are skipped and the form queues its own Close. The splash
' screen runs on its own thread, so HideSplashScreen closes it through Invoke before the update
' dialog is shown.
Imports System.Drawing.Drawing2D
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Controls"
    ''' <summary>
    ''' WithEvents lets the Handles clauses elsewhere in the partial class attach to these controls.
    ''' </summary>
    Friend WithEvents LengthLabel As System.Windows.Forms.Label
    Friend WithEvents LengthUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents WidthLabel As System.Windows.Forms.Label
    Friend WithEvents WidthUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents LoadLabel As System.Windows.Forms.Label
    Friend WithEvents LoadUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents SupportLabel As System.Windows.Forms.Label
    Friend WithEvents SupportUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents ForceLabel As System.Windows.Forms.Label
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents ShowGridCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ShowNodesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents IconImages As System.Windows.Forms.ImageList
    Friend WithEvents ToolImages As System.Windows.Forms.ImageList
    Friend WithEvents InputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DiagramPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ResultGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ResultPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents ScalePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ScaleLabel As System.Windows.Forms.Label
    Friend WithEvents ExportPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents UnitLabel As System.Windows.Forms.Label
    Friend WithEvents OutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OutputPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents OutputLabel As System.Windows.Forms.Label
    Friend WithEvents OutputChartBox As System.Windows.Forms.PictureBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents TitlePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents NotePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents AboutLabel As System.Windows.Forms.Label
    Friend WithEvents AboutPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents MenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuImages As System.Windows.Forms.ImageList
    Friend WithEvents AutoSaveCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents ModeLabel As System.Windows.Forms.Label
    Friend WithEvents ContactMenuItem As System.Windows.Forms.ToolStripMenuItem
#End Region

#Region "Methods"

#Region "Settings"
    'Upgrade settings 
    Public Sub UpgradeMySetings()
        ' The upgrade runs only while the flag is True; clearing and saving it makes later
        ' launches skip it.
        If My.Settings.App_MustUpgradeSettings = True Then
            ' My.Settings.Upgrade copies user-scoped values from the previous version's settings
            ' store into the current one.
            My.Settings.Upgrade() 'Upgrade to new version
            My.Settings.App_MustUpgradeSettings = False
            My.Settings.Save()
            ' Reapplies the freshly upgraded values to the controls right away.
            ApplySettingsToControls(0) 'This is a must because when changing user controls or deleting them it is possible to face old setting values on startup.
        End If
    End Sub

#End Region

#Region "Form"

    'Form frmMain
    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' GetLabel1 is the label ShowRegistrationWelcome writes its greeting into, so it starts
        ' hidden.
        GetLabel1.Visible = False 'In case it remained visible by errors
        'Upgrade setting
        UpgradeMySetings()
        'Common modifications to Graphic: don't require to be modified every time
        _labelFormat = New System.Drawing.StringFormat
        'UserCulture info 
        System.Windows.Forms.Application.CurrentCulture = New System.Globalization.CultureInfo("")
        'Set StringFormat vertical alignment toBottom
        _centeredStringFormat.LineAlignment = StringAlignment.Far
        'Setup dashstyle
        _zoomWindowPen.DashStyle = Drawing2D.DashStyle.Dash
        'Setup message timer
        AddHandler Utilities.MessageTimer.Tick, AddressOf Utilities.HideMessage
        'Icon, size, and location
        Me.Icon = Resources2.GetFirstIcon()
        ' Size, location and window state are restored from the values saved in settings.
        Me.Size = My.Settings.HiddenMainForm_Size
        Me.Location = My.Settings.HiddenMainForm_Location
        Me.WindowState = My.Settings.HiddenMainForm_WindowState
        ' A form saved while minimized would otherwise reopen minimized, so it is maximized
        ' instead.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Maximized
        End If
        ' ResizeRedraw repaints the whole client area on each resize, and AllPaintingInWmPaint
        ' skips the separate background erase to reduce flicker.
        Me.ResizeRedraw = True
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        'Delayed control
        Me.GetSplitContainer1.Panel2Collapsed = False
        'Normal control
        RefreshPanelToggleIcon()
        'Load file (if Any)
        If Environment.GetCommandLineArgs.Length > 1 AndAlso Not Environment.GetCommandLineArgs(1).EndsWith("nosplash", StringComparison.OrdinalIgnoreCase) Then
            If Not m_SilentRun Then
                ' If the import returns False, the model is cleared so no partly loaded data
                ' remains, default picture scaling is restored, and the file path is emptied.
                If BeamModelIO.ImportModelFile(ModelAndAnalysis.Model, AppState.View, True, Environment.GetCommandLineArgs(1)) = False Then
                    ModelAndAnalysis.Model.ClearModel()
                    LoadDefaultPictureScaleSettings()
                    AppState.FilePath = String.Empty
                End If
            Else
                ' In a silent run the file is not opened, but the defaults are still set as if no
                ' file had been given.
                LoadDefaultPictureScaleSettings()
                AppState.FilePath = String.Empty
            End If
        Else
            'Set default picture location values
            LoadDefaultPictureScaleSettings()
            AppState.FilePath = String.Empty
        End If
        'Prepare for new file (Sets up saving status and etc.)
        PrepareForNewFile()
        '1--AutoUpdates code
        If My.Settings.Program_AllowToCheckForUpdates AndAlso Not m_SilentRun Then
            'Brings the URL addresses
            Dim URLsArray() As String
            ' A Nothing result skips the whole update check.
            URLsArray = BeamModelIO.DownloadProductInfo()
            If URLsArray Is Nothing = False Then
                Dim CompanyURL As String
                Dim LatestVersionBodyAddress As String
                Dim LatestVersionTitleAddress As String
                ' Entries 0 to 2 are address suffixes, each joined to the same decrypted root
                ' taken from settings.
                CompanyURL = Utilities.DecryptText(My.Settings.App_CompanyRootURL, "URL_KEY_PLACEHOLDER") & URLsArray(0).Trim
                LatestVersionBodyAddress = Utilities.DecryptText(My.Settings.App_CompanyRootURL, "URL_KEY_PLACEHOLDER") & URLsArray(1).Trim
                LatestVersionTitleAddress = Utilities.DecryptText(My.Settings.App_CompanyRootURL, "URL_KEY_PLACEHOLDER") & URLsArray(2).Trim
                '2--This is a function for generating new Version
                'Brings the array of Versions
                Dim i As Integer
                ' Entries from index 3 on are version strings. Example: with 5 entries the upper
                ' bound is 5-3-1 = 1, so two slots are made, and the loop copies entries 3 and 4
                ' into slots 0 and 1.
                Dim LatestVersionNumberStringArray(CInt(URLsArray.Length - 3 - 1)) As String
                For i = 1 To CInt(URLsArray.Length - 3)
                    LatestVersionNumberStringArray(i - 1) = URLsArray(i + 2).Trim
                Next
                '3--Bring the version array for latest version
                Dim LatestVersionArray(CInt(URLsArray.Length - 3 - 1)) As Version
                Dim j As Integer
                ' Each version string is turned into a Version object at the same index.
                For j = 1 To CInt(URLsArray.Length - 3)
                    LatestVersionArray(j - 1) = BeamModelIO.ParseVersion(LatestVersionNumberStringArray(j - 1))
                Next
                '4--Compare and bring a major based on driven operation
                Dim Major As Version
                Dim Minor As New Version
                ' Only the first listed version (entry 3 of the download) is compared with the
                ' running assembly's version.
                Major = LatestVersionArray(0)
                Dim SuggestToUpdate As Boolean
                SuggestToUpdate = BeamModelIO.IsVersionNewer(Major, My.Application.Info.Version)
                '5--Inform user
                If SuggestToUpdate Then
                    ' The splash screen is closed only when it was shown, before the modal dialog
                    ' appears.
                    If m_DontShowInitialSplashScreen = False Then
                        HideSplashScreen()
                    End If
                    ' Activate brings the form to the front so the update dialog is not hidden
                    ' behind other windows.
                    Me.Activate() 'Bring app to front
                    Dim releaseNotesAddress As String
                    releaseNotesAddress = String.Empty
                    Dim LatestReleaseVersionNoteTitle As String
                    Dim LatestReleaseVersionNoteBody As String
                    LatestReleaseVersionNoteTitle = "Latest release version: " & Major.ToString & " info."
                    ' Both build dates are worked out from the version numbers by
                    ' Utilities.GetBuildDateText.
                    LatestReleaseVersionNoteBody = "You have: " & My.Application.Info.Version.ToString & ", version of the software, built on: " &
                                                   Utilities.GetBuildDateText(My.Application.Info.Version) & "." & vbCrLf & "The latest release version is: " &
                                                   Major.ToString & ", released on: " &
                                                   Utilities.GetBuildDateText(Major) & "." & vbCrLf &
                                                   "Do you want to browse your website for the software?"
                    Dim UpdateNotification As New ConfirmationDialog("x", _
                                                            LatestReleaseVersionNoteBody, _
                                                            "Update available", _
                                                            "YesNo", "Nothing for now...", _
                                                            True)
                    releaseNotesAddress = LatestVersionBodyAddress
                    Dim UpdateNotificationResultVariable As DialogResult
                    ' ShowDialog blocks until the user closes the dialog, and its result picks one
                    ' of the branches below.
                    UpdateNotificationResultVariable = UpdateNotification.ShowDialog
                    '6--Get data if yes
                    If UpdateNotificationResultVariable = DialogResult.Yes Then
                        ' Pending messages are processed first so the closed dialog's area is
                        ' repainted before the download form is built.
                        Application.DoEvents()
                        Dim Updates As New DownloadForm(releaseNotesAddress, LatestReleaseVersionNoteTitle)
                        Try
                            ' The download form is shown non-modally, so Load carries on without
                            ' waiting for it.
                            Updates.Show()
                        Catch ex As Exception
                            MessageBox.Show("Error while browsing for updates." & vbCrLf & ex.Message, AppState.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                        ' When AppState.IsDirty is True, the download form is disposed right after
                        ' it is shown.
                        If AppState.IsDirty = True Then
                            Updates.Dispose()
                        End If

                    ElseIf UpdateNotificationResultVariable = DialogResult.Cancel Then
                        'Do nothing
                    ElseIf UpdateNotificationResultVariable = DialogResult.OK Then
                        ' Process.Start on the combined address opens it with the shell's default
                        ' handler.
                        Process.Start(CompanyURL)
                    End If

                End If
            End If
        End If
        ' BeginInvoke queues Close on the message loop, so the form closes only after this Load
        ' handler has returned.
        If m_SilentRun Then
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End If
    End Sub
    ''' <summary>
    ''' Shows a greeting with the registered user name in GetLabel1, as an Information notification,
    ''' with 6 passed as the last argument.
    ''' </summary>
    Public Sub ShowRegistrationWelcome()
        StatusNotifier.ShowNotification(GetLabel1, "Hello " & My.Settings.Registration_RegistrationName, _
                                    StatusNotifier.NotificationKind.Information, 6)
    End Sub
    ''' <summary>
    ''' My.Application.SplashScreen is Nothing when no splash screen is active, so the call does
    ''' nothing in that case.
    ''' </summary>
    Public Sub HideSplashScreen()
        If Not My.Application.SplashScreen Is Nothing Then
            ' The splash form lives on its own thread, so Dispose is run on that thread through
            ' Invoke.
            Dim InvokeUpdateProgress As New SplashCloser(AddressOf My.Application.SplashScreen.Dispose)
            My.Application.SplashScreen.Invoke(InvokeUpdateProgress)
        End If
    End Sub

#End Region

#End Region

End Class
