Partial Class FrmSettings
    Inherits System.Windows.Forms.Form

    Friend WithEvents rbMomentPositiveUp As System.Windows.Forms.RadioButton
    Friend WithEvents rbMomentPositiveDown As System.Windows.Forms.RadioButton
    Friend WithEvents picDisplayNVM_AxialPositiveNegative As System.Windows.Forms.PictureBox
    Friend WithEvents gbDiagramsSettings As System.Windows.Forms.GroupBox
    Friend WithEvents rbPositiveDirectionUp As System.Windows.Forms.RadioButton
    Friend WithEvents rbPositiveDirectionDown As System.Windows.Forms.RadioButton
    Friend WithEvents ilDrawArrows As System.Windows.Forms.ImageList
    Friend WithEvents picDisplayNVM_ShearCounterClockwiseClockwise As System.Windows.Forms.PictureBox
    Friend WithEvents picDisplayNVM_MomentUpDown As System.Windows.Forms.PictureBox
    Friend WithEvents ilDrawDiagrams As System.Windows.Forms.ImageList
    Friend WithEvents picDisplayNVM_PositiveDirection As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents rbResultDiagramsLocal As System.Windows.Forms.RadioButton
    Friend WithEvents rbResultDiagramsCartesian As System.Windows.Forms.RadioButton
    Friend WithEvents lReportImagesDisplayNVM As System.Windows.Forms.Label
    Friend WithEvents gbReportingImages As System.Windows.Forms.GroupBox
    Friend WithEvents gbShowColors As System.Windows.Forms.GroupBox
    Friend WithEvents cbAllowToCheckForUpdates As System.Windows.Forms.CheckBox
    Friend WithEvents rbShowColoursYes As System.Windows.Forms.RadioButton
    Friend WithEvents rbShowColoursNo As System.Windows.Forms.RadioButton
    Friend WithEvents btnRestoreDefaultsGeneral As System.Windows.Forms.Button
    Friend WithEvents btnRestoreDefaultsModel As System.Windows.Forms.Button
    Friend WithEvents btnRestoreDefaultsNVMDiagrams As System.Windows.Forms.Button
    Friend WithEvents btnRestoreDefaultsDecimals As System.Windows.Forms.Button
    Friend WithEvents btnRestoreDefaultsIntermRes As System.Windows.Forms.Button
    Friend WithEvents btnRestoreDefaultsVisibleVariables As System.Windows.Forms.Button
    Friend WithEvents btnRestoreDefaultsScaleFactors As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button

    ''' <summary>
    ''' Settings are applied before the status bar is refreshed, so the status bar reads the new
    ''' values.
    ''' </summary>
    Private Sub StatusBarSetting_Changed(sender As Object, e As EventArgs)
        SettingsModule.ApplySettings()
        My.Forms.FrmMain.SetStatusBarItems()
    End Sub

    Private Sub StatusBarSetting_MouseUp(sender As Object, e As MouseEventArgs)
        SettingsModule.ApplySettings()
        My.Forms.FrmMain.SetStatusBarItems()
    End Sub

    Private Sub ColorLabel_Click(sender As Object, e As EventArgs)
        Dim colorDialog As ColorDialog
        Dim label As Label = CType(sender, Label)
        colorDialog = New ColorDialog()
        Dim pictureBox As PictureBox = Nothing
        ' Every label wired to this handler needs a matching Case. Otherwise pictureBox stays
        ' Nothing and reading BackColor throws.
        Select Case label.Name
            Case ""
                pictureBox = picColor1
            Case ""
                pictureBox = picColor2
            Case ""
                pictureBox = picColor3
            Case ""
                pictureBox = picColor4
            Case ""
                pictureBox = picColor5
            Case ""
                pictureBox = picColor6
            Case ""
                pictureBox = picColor7
            Case ""
                pictureBox = picColor8
            Case ""
                pictureBox = picColor9
            Case ""
                pictureBox = picColor10
            Case ""
                pictureBox = picColor11
            Case ""
                pictureBox = picColor12
        End Select
        colorDialog.Color = pictureBox.BackColor
        If colorDialog.ShowDialog() = DialogResult.OK Then
            pictureBox.BackColor = colorDialog.Color
        End If
        ' ApplySettings runs whether the dialog was confirmed or cancelled.
        SettingsModule.ApplySettings()
    End Sub

    Private Sub ColorPicture_Click(sender As Object, e As EventArgs)
        Dim colorDialog As ColorDialog
        Dim pictureBox As PictureBox = CType(sender, PictureBox)
        colorDialog = New ColorDialog()
        colorDialog.Color = pictureBox.BackColor
        If colorDialog.ShowDialog() = DialogResult.OK Then
            pictureBox.BackColor = colorDialog.Color
        End If
        SettingsModule.ApplySettings()
    End Sub

    Private Sub DefaultColors_Click(sender As Object, e As EventArgs)
        ' picColor1 and picColor9 share the same red, and picColor7 and picColor11 share the same
        ' green.
        picColor2.BackColor = Color.FromArgb(60, 60, 60)
        picColor1.BackColor = Color.FromArgb(255, 50, 50)
        picColor3.BackColor = Color.Gray
        picColor5.BackColor = Color.White
        picColor4.BackColor = Color.FromArgb(255, 255, 128)
        picColor6.BackColor = Color.FromArgb(0, 255, 64)
        picColor7.BackColor = Color.FromArgb(0, 215, 0)
        picColor8.BackColor = Color.FromArgb(255, 255, 0)
        picColor9.BackColor = Color.FromArgb(255, 50, 50)
        picColor10.BackColor = Color.FromArgb(100, 100, 255)
        picColor11.BackColor = Color.FromArgb(0, 215, 0)
        picColor12.BackColor = Color.Coral
        ' Each of these controls needs Maximum of at least 80, or setting Value throws.
        NumericUpDown14.Value = 80D
        NumericUpDown15.Value = 80D
        NumericUpDown16.Value = 80D
        SettingsModule.ApplySettings()
    End Sub

    ''' <summary>
    ''' Sets each radio pair from one setting and its negation, so exactly one button per pair is
    ''' checked. This runs before JustLoadedForm is cleared, so the CheckedChanged handlers return
    ''' early and nothing is written back.
    ''' </summary>
    Private Sub LoadSettings()
        rbAxialPositiveTension.Checked = My.Settings.Diagrams_AxialPositiveInTension
        rbAxialPositiveCompression.Checked = Not My.Settings.Diagrams_AxialPositiveInTension
        rbShearPositiveClockwise.Checked = My.Settings.Diagrams_ShearPositiveClockwise
        rbShearPositiveCounterClockwise.Checked = Not My.Settings.Diagrams_ShearPositiveClockwise
        rbMomentPositiveDown.Checked = My.Settings.Diagrams_MomentPositiveBottomFiberTension
        rbMomentPositiveUp.Checked = Not My.Settings.Diagrams_MomentPositiveBottomFiberTension
        rbPositiveDirectionDown.Checked = My.Settings.Diagrams_PositiveDirectionBottomFiber
        rbPositiveDirectionUp.Checked = Not My.Settings.Diagrams_PositiveDirectionBottomFiber
        rbResultDiagramsLocal.Checked = My.Settings.Results_ElementLocalForcesAsDiagrams
        rbResultDiagramsCartesian.Checked = Not My.Settings.Results_ElementLocalForcesAsDiagrams
        rbShowColoursYes.Checked = My.Settings.Results_AnalysisReportUseColors
        rbShowColoursNo.Checked = Not My.Settings.Results_AnalysisReportUseColors
        Dim imageNumber As Integer
        If rbPositiveDirectionDown.Checked Then
            imageNumber = 1
        Else
            imageNumber = 2
        End If
        ' ImageList indexes are zero-based, so imageNumber 1 gives Images(0). ilDrawDiagrams holds
        ' the two positive-direction pictures at 0 and 1.
        picDisplayNVM_PositiveDirection.Image = ilDrawDiagrams.Images(imageNumber - 1)
        If rbMomentPositiveDown.Checked Then
            imageNumber = 5
        Else
            imageNumber = 6
        End If
        ' In ilDrawArrows, axial uses indices 0/1, shear uses 2/3 and moment uses 4/5. These
        ' numbers must match the ones in the CheckedChanged handlers below.
        picDisplayNVM_MomentUpDown.Image = ilDrawArrows.Images(imageNumber - 1)
        If rbShearPositiveClockwise.Checked Then
            imageNumber = 3
        Else
            imageNumber = 4
        End If
        picDisplayNVM_ShearCounterClockwiseClockwise.Image = ilDrawArrows.Images(imageNumber - 1)
        If rbAxialPositiveTension.Checked Then
            imageNumber = 1
        Else
            imageNumber = 2
        End If
        picDisplayNVM_AxialPositiveNegative.Image = ilDrawArrows.Images(imageNumber - 1)
    End Sub

    Private Sub DecimalTextBox_TextChanged(sender As Object, e As EventArgs)
        Dim selectionStart As Integer
        Dim textBox As TextBox = CType(sender, TextBox)
        If textBox.Text.Contains("") Then
            selectionStart = textBox.SelectionStart
            ' Replacing a comma with a dot keeps the length unchanged, so the saved caret position
            ' still fits. Assigning Text moves the caret to the start, which is why it is put
            ' back. The assignment raises TextChanged again, and that second pass finds no commas.
            textBox.Text = textBox.Text.Replace(","c, "."c)
            textBox.SelectionStart = selectionStart
        End If
    End Sub

    Private Sub NumericTextBox_KeyDown(sender As Object, e As KeyEventArgs)
        Dim textBox As TextBox = CType(sender, TextBox)
        ' After a rejected entry, the first key pressed clears the text, the error mark and the
        ' red background before any further typing.
        If ErrorProvider1.GetError(textBox) <> String.Empty Then
            textBox.Text = String.Empty
            ErrorProvider1.SetError(textBox, String.Empty)
            textBox.BackColor = SystemColors.Window
            e.Handled = True
        End If
        If e.KeyCode = Keys.Return Then
            ' Suppressing the key press stops Return from reaching the control.
            e.SuppressKeyPress = True
            SendKeys.Send("")
        End If
    End Sub

    Private Sub NumericTextBox_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Dim textBox As TextBox = CType(sender, TextBox)
        ' Rejects text that is not numeric or is zero or negative, for example "0" or "-3".
        ' Setting e.Cancel keeps focus in the box until the input is fixed.
        If Not IsNumeric(textBox.Text) OrElse Val(textBox.Text) <= 0 Then
            e.Cancel = True
            ' All text is selected so the next keystroke replaces the rejected input.
            textBox.Select(0, textBox.Text.Length)
            ErrorProvider1.SetError(textBox, "")
            textBox.BackColor = Color.LightCoral
        End If
    End Sub

    ''' <summary>
    ''' This runs only after Validating has passed, so the error mark and red background from an
    ''' earlier failure are removed here.
    ''' </summary>
    Private Sub NumericTextBox_Validated(sender As Object, e As EventArgs)
        Dim textBox As TextBox = CType(sender, TextBox)
        ErrorProvider1.SetError(textBox, String.Empty)
        textBox.BackColor = SystemColors.Window
        Select Case textBox.Name
            Case ""
                ' The notification shows the value now held in My.Settings, not the raw text in
                ' the box.
                Messages.ShowNotification(GetMessageHost(), "" & My.Settings.DrawSettings_GridSize, Messages.NotificationType.Information, 4.0F)
            Case ""
                Messages.ShowNotification(GetMessageHost(), "" & My.Settings.DrawSettings_SnapSize, Messages.NotificationType.Information, 4.0F)
        End Select
        SettingsModule.ApplySettings()
    End Sub

    ''' <summary>
    ''' Dispose releases the form and its controls. Any later use needs a new instance.
    ''' </summary>
    Private Sub Close_Click(sender As Object, e As EventArgs)
        Dispose()
    End Sub

    Private Sub Setting_KeyUp(sender As Object, e As KeyEventArgs)
        SettingsModule.ApplySettings()
    End Sub

    Private Sub Setting_MouseUp(sender As Object, e As MouseEventArgs)
        SettingsModule.ApplySettings()
    End Sub

    Private Sub Setting_ValueChanged(sender As Object, e As EventArgs)
        ' Value changes raised while the form loads are ignored, so loading never saves anything.
        If Not JustLoadedForm Then
            SettingsModule.ApplySettings()
        End If
    End Sub

    Private Sub Control_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Return Then
            e.SuppressKeyPress = True
            SendKeys.Send("")
        End If
    End Sub

    Private Sub NumericUpDown_Leave(sender As Object, e As EventArgs)
        Dim numericUpDown As NumericUpDown = CType(sender, NumericUpDown)
        ' Controls(1) is the inner edit box of the NumericUpDown. If it is left blank, Value is
        ' forced to zero. Zero must lie between Minimum and Maximum, or setting Value throws.
        If numericUpDown.Controls(1).Text = String.Empty Then
            numericUpDown.Controls(1).Text = ""
            numericUpDown.Value = Decimal.Zero
        End If
    End Sub

    Private Sub AxialDirection_CheckedChanged(sender As Object, e As EventArgs)
        If JustLoadedForm Then
            Return
        End If
        My.Settings.Diagrams_AxialPositiveInTension = rbAxialPositiveTension.Checked
        Dim imageNumber As Integer
        If rbAxialPositiveTension.Checked Then
            imageNumber = 1
        Else
            imageNumber = 2
        End If
        picDisplayNVM_AxialPositiveNegative.Image = ilDrawArrows.Images(imageNumber - 1)
        SettingsModule.ApplySettings()
    End Sub

    Private Sub ShearDirection_CheckedChanged(sender As Object, e As EventArgs)
        If JustLoadedForm Then
            Return
        End If
        My.Settings.Diagrams_ShearPositiveClockwise = rbShearPositiveClockwise.Checked
        Dim imageNumber As Integer
        If rbShearPositiveClockwise.Checked Then
            imageNumber = 3
        Else
            imageNumber = 4
        End If
        picDisplayNVM_ShearCounterClockwiseClockwise.Image = ilDrawArrows.Images(imageNumber - 1)
        SettingsModule.ApplySettings()
    End Sub

    ''' <summary>
    ''' This handles both buttons of the pair, so it runs twice per switch. The value written always
    ''' comes from rbMomentPositiveDown, so both runs store the same result.
    ''' </summary>
    Private Sub MomentDirection_CheckedChanged(sender As Object, e As EventArgs) Handles rbMomentPositiveUp.CheckedChanged, rbMomentPositiveDown.CheckedChanged
        If JustLoadedForm Then
            Return
        End If
        ' The setting is saved before the preview image changes and before ApplySettings, so
        ' ApplySettings sees the new value.
        My.Settings.Diagrams_MomentPositiveBottomFiberTension = rbMomentPositiveDown.Checked
        Dim imageNumber As Integer
        If rbMomentPositiveDown.Checked Then
            imageNumber = 5
        Else
            imageNumber = 6
        End If
        picDisplayNVM_MomentUpDown.Image = ilDrawArrows.Images(imageNumber - 1)
        SettingsModule.ApplySettings()
    End Sub

    Private Sub PositiveDirection_CheckedChanged(sender As Object, e As EventArgs) Handles rbPositiveDirectionUp.CheckedChanged, rbPositiveDirectionDown.CheckedChanged
        If JustLoadedForm Then
            Return
        End If
        My.Settings.Diagrams_PositiveDirectionBottomFiber = rbPositiveDirectionDown.Checked
        Dim imageNumber As Integer
        If rbPositiveDirectionDown.Checked Then
            imageNumber = 1
        Else
            imageNumber = 2
        End If
        picDisplayNVM_PositiveDirection.Image = ilDrawDiagrams.Images(imageNumber - 1)
        SettingsModule.ApplySettings()
    End Sub

    ''' <summary>
    ''' JustLoadedForm must be cleared only after LoadSettings. Clearing it earlier lets the
    ''' CheckedChanged events raised while loading overwrite My.Settings and call ApplySettings.
    ''' </summary>
    Private Sub FrmSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadSettings()
        JustLoadedForm = False
    End Sub

    Private Sub ResultDiagrams_CheckedChanged(sender As Object, e As EventArgs) Handles rbResultDiagramsLocal.CheckedChanged, rbResultDiagramsCartesian.CheckedChanged
        If JustLoadedForm Then
            Return
        End If
        My.Settings.Results_ElementLocalForcesAsDiagrams = rbResultDiagramsLocal.Checked
        SettingsModule.ApplySettings()
    End Sub

    Private Sub ShowColours_CheckedChanged(sender As Object, e As EventArgs) Handles rbShowColoursYes.CheckedChanged, rbShowColoursNo.CheckedChanged
        If JustLoadedForm Then
            Return
        End If
        My.Settings.Results_AnalysisReportUseColors = rbShowColoursYes.Checked
        SettingsModule.ApplySettings()
    End Sub

    Private Sub RestoreDefaultsGeneral_Click(sender As Object, e As EventArgs) Handles btnRestoreDefaultsGeneral.Click
        RestoreDefaultsGeneral()
        SettingsModule.ApplySettings()
        My.Forms.FrmMain.SetStatusBarItems()
    End Sub

    Private Sub RestoreDefaultsModel_Click(sender As Object, e As EventArgs) Handles btnRestoreDefaultsModel.Click
        RestoreDefaultsModel()
        SettingsModule.ApplySettings()
        My.Forms.FrmMain.SetStatusBarItems()
    End Sub

    Private Sub RestoreDefaultsNVMDiagrams_Click(sender As Object, e As EventArgs) Handles btnRestoreDefaultsNVMDiagrams.Click
        RestoreDefaultsNVMDiagrams()
        SettingsModule.ApplySettings()
        My.Forms.FrmMain.SetStatusBarItems()
    End Sub

    Private Sub RestoreDefaultsColors_Click(sender As Object, e As EventArgs)
        RestoreDefaultsColors()
        SettingsModule.ApplySettings()
        My.Forms.FrmMain.SetStatusBarItems()
    End Sub

    Private Sub RestoreDefaultsDecimals_Click(sender As Object, e As EventArgs) Handles btnRestoreDefaultsDecimals.Click
        RestoreDefaultsDecimals()
        SettingsModule.ApplySettings()
        My.Forms.FrmMain.SetStatusBarItems()
    End Sub

    Private Sub RestoreDefaultsResults_Click(sender As Object, e As EventArgs) Handles btnRestoreDefaultsIntermRes.Click
        RestoreDefaultsResults()
        SettingsModule.ApplySettings()
        My.Forms.FrmMain.SetStatusBarItems()
    End Sub

    ''' <summary>
    ''' Each RestoreDefaults method only writes My.Settings. ApplySettings and the status bar
    ''' refresh run once here, after all groups are reset.
    ''' </summary>
    Private Sub RestoreDefaultsAll_Click(sender As Object, e As EventArgs)
        RestoreDefaultsGeneral()
        RestoreDefaultsModel()
        RestoreDefaultsNVMDiagrams()
        RestoreDefaultsColors()
        RestoreDefaultsDecimals()
        RestoreDefaultsResults()
        SettingsModule.ApplySettings()
        My.Forms.FrmMain.SetStatusBarItems()
        Messages.ShowNotification(GetMessageHost(), "", Messages.NotificationType.Information, 4.0F)
    End Sub

    ''' <summary>
    ''' This only writes My.Settings. Callers must call ApplySettings and refresh the status bar
    ''' themselves.
    ''' </summary>
    Public Sub RestoreDefaultsGeneral()
        ' DefaultValue is the stored default, converted with CBool or CStr to match the type of
        ' each setting.
        My.Settings.Show_Axes = CBool(My.Settings.Properties("").DefaultValue)
        My.Settings.Show_Grid = CBool(My.Settings.Properties("").DefaultValue)
        My.Settings.DrawSettings_GridSize = CStr(My.Settings.Properties("").DefaultValue)
        My.Settings.DrawSettings_SnapMode = CBool(My.Settings.Properties("").DefaultValue)
        My.Settings.DrawSettings_SnapToNode = CBool(My.Settings.Properties("").DefaultValue)
        My.Settings.DrawSettings_SnapSize = CStr(My.Settings.Properties("").DefaultValue)
        My.Settings.Program_AllowToCheckForUpdates = CBool(My.Settings.Properties("").DefaultValue)
    End Sub
End Class
