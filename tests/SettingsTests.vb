''' <summary>
''' Drives the settings window the way a user does and checks that each change reaches both
''' My.Settings and the main window. OpenSettingsForm touches the main window's default instance
''' first, then shows the settings form's default instance and pumps messages with DoEvents so its
''' Load runs before any control is changed. Each test changes one control: a check box, the diagram
''' background colour button (which must yield RGB 60, 60, 60) or the length decimals box (before
''' plus one). Finally disposes the form, so the next My.Forms access creates a new one, and
''' restores the settings: by assignment for the check boxes and decimals, by Reload after the
''' colour change. The snap mode value is read only to show that ticking snap-to-node leaves it
''' unchanged.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' The settings form as the main window's settings command opens it, shown and loaded; the main
    ''' window exists before it, as in the program.
    ''' </summary>
    Private Shared Function OpenSettingsForm() As FrmSettings
        Assert.NotNull(ZalroVio.My.Forms.frmMain)
        Dim form As FrmSettings = ZalroVio.My.Forms.FrmSettings
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    <Fact>
    Public Sub CheckBoxesChangeTheirOwnSettings()
        Dim before As Boolean = ZalroVio.My.MySettings.Default.DrawGeneral_ShowGrid
        Dim snapToNode As Boolean = ZalroVio.My.MySettings.Default.DrawGeneral_SnapToNodeOption
        Dim snapMode As Boolean = ZalroVio.My.MySettings.Default.DrawGeneral_SnapModeOption
        Dim form As FrmSettings = OpenSettingsForm()
        Try
            form.drawShowGrid.Checked = Not before
            Assert.Equal(Not before, ZalroVio.My.MySettings.Default.DrawGeneral_ShowGrid)
            form.drawSnapToPoint.Checked = Not snapToNode
            Assert.Equal({Not snapToNode, snapMode}, {ZalroVio.My.MySettings.Default.DrawGeneral_SnapToNodeOption, ZalroVio.My.MySettings.Default.DrawGeneral_SnapModeOption})
        Finally
            form.Dispose()
            ZalroVio.My.MySettings.Default.DrawGeneral_ShowGrid = before
            ZalroVio.My.MySettings.Default.DrawGeneral_SnapToNodeOption = snapToNode
        End Try
    End Sub

    <Fact>
    Public Sub ColourButtonSetsTheColoursAndTheMainWindowTakesThem()
        Dim form As FrmSettings = OpenSettingsForm()
        Try
            form.mastertab.SelectedTab = form.tabdiagrams
            Application.DoEvents()
            form.buttonDiagramBack.PerformClick()
            Assert.Equal(Color.FromArgb(60, 60, 60).ToArgb(), ZalroVio.My.MySettings.Default.ColorsGeneral_Background.ToArgb())
            Assert.Equal(Color.FromArgb(60, 60, 60).ToArgb(), ZalroVio.My.Forms.frmMain.GetPicture6.BackColor.ToArgb())
        Finally
            form.Dispose()
            ZalroVio.My.MySettings.Default.Reload()
        End Try
    End Sub

    <Fact>
    Public Sub DecimalsBoxChangesTheSettingAndTheMainWindow()
        Dim before As Decimal = ZalroVio.My.MySettings.Default.Decimals_Length
        Dim form As FrmSettings = OpenSettingsForm()
        Try
            form.mastertab.SelectedTab = form.tabdecimals
            Application.DoEvents()
            form.diagramsNormal.Value = before + 1D
            Assert.Equal(before + 1D, ZalroVio.My.MySettings.Default.Decimals_Length)
            Assert.Equal(before + 1D, ZalroVio.My.Forms.frmMain.GetNumeric21.Value)
        Finally
            form.Dispose()
            ZalroVio.My.MySettings.Default.Decimals_Length = before
        End Try
    End Sub

End Class
