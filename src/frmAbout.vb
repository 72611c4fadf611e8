' Fills an about box with application details, a build time worked out from the assembly version,
' and the result of an optional update check. All of this happens in the Load handler. When update
' checks are allowed, the form is shown first so the checking status is visible. Product info is
' then downloaded, and its first listed version is compared with the running one to pick the
' status text, colour and icon. The three mouse handlers share the moving flag and the offsets so
' the user can drag the form by its background.
Imports System.ComponentModel

Partial Public NotInheritable Class frmAbout

    ''' <summary>
    ''' True only between a MouseDown and a MouseUp on the form; MouseMove repositions the form only
    ''' while it is set.
    ''' </summary>
    Dim FFormMoving As Boolean
    ''' <summary>
    ''' Cursor position relative to the form's top-left corner at the moment of the press, kept so
    ''' the form follows the cursor without jumping.
    ''' </summary>
    Dim FXoffset, FYoffset As Integer

    Private LocalizationD As New Dictionary(Of Integer, String)
    Private Sure As Integer

    Private Sub frmAbout_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private Sub frmAbout_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        FFormMoving = True
        ' Example: cursor X 500 with Left 420 gives an offset of 80, so a later cursor X of 600
        ' puts Left at 520.
        FXoffset = Cursor.Position.X - Me.Left
        FYoffset = Cursor.Position.Y - Me.Top
    End Sub

    Private Sub frmAbout_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If FFormMoving Then
            Me.Top = Cursor.Position.Y - FYoffset
            Me.Left = Cursor.Position.X - FXoffset
        End If
    End Sub

    Private Sub frmAbout_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        FFormMoving = False
    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Text = String.Format(StringTable.hu(-1870178766), AppState.Title)
        Me.VersionLabel.Text = StringTable.hu(-1870178366) & My.Application.Info.Version.Major & StringTable.hu(-1870178349) & My.Application.Info.Version.Minor & StringTable.hu(-1870178341) & My.Application.Info.Version.ToString & StringTable.hu(-1870176696)
        Me.CopyrightLabel.Text = My.Application.Info.Copyright
        Me.TitleLabel.Text = My.Application.Info.CompanyName
        Me.DescriptionLabel.Text = My.Application.Info.Description


        Dim BuildDate As Date

        'Load assembly version

        'Get assembly
        Dim assem As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim an As System.Reflection.AssemblyName = assem.GetName()
        Dim asmVersion As System.Version = an.Version
        'build=days since 1.1.2000
        'revision=seconds since midnight (multiply by 2)
        BuildDate = New Date(2000, 1, 1).AddDays(asmVersion.Build).AddSeconds(asmVersion.Revision * 2)
        Me.BuildDateLabel.Text = StringTable.hu(-1870178334) & BuildDate.ToString(StringTable.hu(-1870178305))

        Me.ProductLabel.Text = StringTable.hu(-1870178419)
        Me.HeaderLabel.Visible = False
        Me.FooterLabel.Visible = False
        Me.ActionButton.Visible = False

        ' StatusImages entries are used as 0 for checking, 1 for a newer version, 2 for up to
        ' date, and 3 for failure or disabled checks.
        If My.Settings.Program_AllowToCheckForUpdates Then
            Me.StatusLabel.Text = StringTable.hu(-1870178406)
            Me.StatusLabel.ForeColor = System.Drawing.Color.Blue
            Me.StatusPictureBox.Image = Me.StatusImages.Images(0) 'Load icon

            ' Showing and refreshing before the download paints the checking status, because the
            ' download runs synchronously inside Load on the UI thread.
            Me.Show()
            Me.Refresh()

            Dim result As String() = BeamModelIO.DownloadProductInfo()
            ' A Nothing result is treated as a failed check and shown in bold red with image 3.
            If result Is Nothing Then
                Me.StatusLabel.Text = StringTable.hu(-1870178372)
                Me.StatusLabel.ForeColor = System.Drawing.Color.Red
                Me.StatusLabel.Font = New System.Drawing.Font(Me.StatusLabel.Font, FontStyle.Bold)
                Me.StatusPictureBox.Image = Me.StatusImages.Images(3) 'Load icon

            Else
                ' Entries 0 to 2 of the downloaded lines are suffixes appended to the decrypted
                ' root address setting, one per processor architecture.
                Dim UpdateLinkX86 As String = Utilities.DecryptText(My.Settings.App_CompanyRootURL, StringTable.hu(-1870177555)) + (result(0).Trim())
                Dim UpdateLinkX64 As String = Utilities.DecryptText(My.Settings.App_CompanyRootURL, StringTable.hu(-1870177555)) + (result(1).Trim())
                Dim UpdateLinkITANIUM As String = Utilities.DecryptText(My.Settings.App_CompanyRootURL, StringTable.hu(-1870177555)) + (result(2).Trim())
                ' Every entry after the first three is a version line; for example, five entries
                ' give LineCount 2, taken from entries 3 and 4.
                Dim LineCount As Integer = result.Length - 3

                Dim VersionStrings((LineCount) - 1) As String
                For i As Integer = 1 To LineCount
                    VersionStrings(i - 1) = result(i + 2).Trim
                Next
                Dim Versions((LineCount) - 1) As Version
                For i As Integer = 1 To LineCount

                    Versions(i - 1) = BeamModelIO.ParseVersion(VersionStrings(i - 1))

                Next

                ' Only the first version line is compared against the running application's
                ' version.
                Dim UpdateVersion As Version = Versions(0)
                Dim CurrentVersion As Version = New Version()
                Dim IsHigherVersionThanNow As Boolean = BeamModelIO.IsVersionNewer(UpdateVersion, My.Application.Info.Version)
                Dim Vs As String = UpdateVersion.ToString
                ' A newer version is shown in bold green, with its number placed between two
                ' string-table fragments.
                If IsHigherVersionThanNow Then
                    Vs = UpdateVersion.ToString
                    Me.StatusLabel.Text = StringTable.hu(-1870178555) & Vs & StringTable.hu(-1870176696)
                    Me.StatusLabel.ForeColor = System.Drawing.Color.Green
                    Me.StatusLabel.Font = New System.Drawing.Font(Me.StatusLabel.Font, FontStyle.Bold)
                    Me.StatusPictureBox.Image = Me.StatusImages.Images(1) 'Load icon

                Else
                    Me.StatusLabel.Text = StringTable.hu(-1870178001)
                    Me.StatusLabel.ForeColor = System.Drawing.SystemColors.ControlText
                    Me.StatusPictureBox.Image = Me.StatusImages.Images(2) 'Load icon

                End If

            End If
        Else
            ' With checks turned off in settings, no download is attempted and the status reports
            ' this in bold red.
            Me.StatusLabel.Text = StringTable.hu(-1870178498)
            Me.StatusLabel.ForeColor = System.Drawing.Color.Red
            Me.StatusLabel.Font = New System.Drawing.Font(Me.StatusLabel.Font, FontStyle.Bold)
            Me.StatusPictureBox.Image = Me.StatusImages.Images(3) 'Load icon
        End If
    End Sub

    Private Sub CloseButton_Click(sender As System.Object, e As System.EventArgs) Handles CloseButton.Click
        ' Dispose closes and frees the form, so this instance cannot be shown again.
        Me.Dispose()
    End Sub

    Private Sub LogoPictureBox_Click(sender As System.Object, e As System.EventArgs) Handles LogoPictureBox.Click
        ' The logo and the web link open the same string-table address through the shell's default
        ' handler.
        System.Diagnostics.Process.Start(StringTable.hu(-1870179080))
    End Sub

    Private Sub WebLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles WebLinkLabel.LinkClicked
        System.Diagnostics.Process.Start(StringTable.hu(-1870179080))
    End Sub

    Private Sub UpdateLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles UpdateLinkLabel.LinkClicked
        ' Opens a different string-table address from the logo and web link.
        System.Diagnostics.Process.Start(StringTable.hu(-1870179173))
    End Sub

    Private Sub BuildDateLabel_Click(sender As System.Object, e As System.EventArgs) Handles BuildDateLabel.Click
    End Sub
End Class
