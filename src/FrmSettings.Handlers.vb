' Handles the settings dialog's events, storing changes in My.Settings or in colour swatches and
' pushing them to the program through SettingsModule.ApplySettings. LoadSettings copies stored
' booleans into pairs of radio buttons and picks matching sign-convention pictures from two image
' lists. The Load handler runs it and then clears JustLoadedForm, and every CheckedChanged handler
' returns early while that flag is set, so loading writes nothing back. Grid and snap sizes are
' text boxes validated as positive numbers, and restore-defaults buttons reset groups of settings
' before reapplying them and refreshing FrmMain's status bar.
Partial Class FrmSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the handlers in this class can subscribe to these controls through
    ''' Handles clauses.
    ''' </summary>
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
    ''' <summary>
    ''' Of these restore buttons, General, Model, NVMDiagrams, Decimals and IntermRes are wired by
    ''' Handles clauses to the restore handlers further down.
    ''' </summary>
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
    ''' Both KeyUp and MouseUp are handled, so a change made with either the keyboard or the mouse
    ''' is applied as soon as the key or button is released. FrmMain's status bar is refreshed only
    ''' after ApplySettings has run.
    ''' </summary>
    Private Sub StatusBarSetting_Changed(sender As Object, e As EventArgs) Handles drawShowAxes.KeyUp, drawShowGrid.KeyUp, drawSnapMode.KeyUp, drawSnapToPoint.KeyUp
        SettingsModule.ApplySettings()
        My.Forms.FrmMain.SetStatusBarItems()
    End Sub

    ''' <summary>
    ''' Mouse counterpart of the handler above, with the same two calls in the same order.
    ''' </summary>
    Private Sub StatusBarSetting_MouseUp(sender As Object, e As MouseEventArgs) Handles drawShowAxes.MouseUp, drawShowGrid.MouseUp, drawSnapMode.MouseUp, drawSnapToPoint.MouseUp
        SettingsModule.ApplySettings()
        My.Forms.FrmMain.SetStatusBarItems()
    End Sub

    ''' <summary>
    ''' Each caption label opens the colour dialog for the swatch it names, so clicking the text
    ''' works like clicking the swatch. The Select Case maps every label listed in Handles to one
    ''' picture box; a label added to Handles without a matching Case would leave pictureBox as
    ''' Nothing and fail at the BackColor read.
    ''' </summary>
    Private Sub ColorLabel_Click(sender As Object, e As EventArgs) Handles label38.Click, label33.Click, label35.Click, label44.Click, label2.Click, label83.Click,
            label12.Click, label5.Click, label47.Click, label86.Click, label87.Click, label22.Click
        Dim colorDialog As ColorDialog
        Dim label As Label = CType(sender, Label)
        colorDialog = New ColorDialog()
        Dim pictureBox As PictureBox = Nothing
        Select Case label.Name
            Case "label38"
                pictureBox = pbDiagramLine
            Case "label33"
                pictureBox = pbDiagramFill
            Case "label35"
                pictureBox = pbDiagramBorder
            Case "label44"
                pictureBox = pictureBox1
            Case "label2"
                pictureBox = pbElements
            Case "label83"
                pictureBox = pbNodalLoads
            Case "label12"
                pictureBox = pbElementalLoad
            Case "label5"
                pictureBox = pbAcceleration
            Case "label47"
                pictureBox = pbBendingMoment
            Case "label86"
                pictureBox = pbShearForce
            Case "label87"
                pictureBox = pbAxialForce
            Case "label22"
                pictureBox = pbDeformation1
        End Select
        ' The dialog opens on the swatch's current colour. On Cancel the swatch keeps that colour,
        ' but ApplySettings still runs below.
        colorDialog.Color = pictureBox.BackColor
        If colorDialog.ShowDialog() = DialogResult.OK Then
            pictureBox.BackColor = colorDialog.Color
        End If
        ' The dialog is created fresh on every click and released here whether or not the user
        ' confirmed.
        colorDialog.Dispose()
        SettingsModule.ApplySettings()
    End Sub

    ''' <summary>
    ''' Same flow as ColorLabel_Click, but the clicked swatch is the sender itself, so no lookup is
    ''' needed.
    ''' </summary>
    Private Sub ColorPicture_Click(sender As Object, e As EventArgs) Handles pbDiagramLine.Click, pbDiagramFill.Click, pbDiagramBorder.Click, pictureBox1.Click,
            pbElements.Click, pbNodalLoads.Click, pbElementalLoad.Click, pbAcceleration.Click, pbBendingMoment.Click, pbShearForce.Click, pbAxialForce.Click, pbDeformation1.Click
        Dim colorDialog As ColorDialog
        Dim pictureBox As PictureBox = CType(sender, PictureBox)
        colorDialog = New ColorDialog()
        colorDialog.Color = pictureBox.BackColor
        If colorDialog.ShowDialog() = DialogResult.OK Then
            pictureBox.BackColor = colorDialog.Color
        End If
        colorDialog.Dispose()
        SettingsModule.ApplySettings()
    End Sub

    ''' <summary>
    ''' Resets every colour swatch and the three diagram transparency values together, then applies
    ''' settings once at the end rather than after each change.
    ''' </summary>
    Private Sub DefaultColors_Click(sender As Object, e As EventArgs) Handles buttonDiagramBack.Click
        ' pbDiagramLine and pbBendingMoment share the same red, and pbElementalLoad and pbAxialForce
        ' share the same green.
        pbDiagramFill.BackColor = Color.FromArgb(60, 60, 60)
        pbDiagramLine.BackColor = Color.FromArgb(255, 50, 50)
        pbDiagramBorder.BackColor = Color.Gray
        pbElements.BackColor = Color.White
        pictureBox1.BackColor = Color.FromArgb(255, 255, 128)
        pbNodalLoads.BackColor = Color.FromArgb(0, 255, 64)
        pbElementalLoad.BackColor = Color.FromArgb(0, 215, 0)
        pbAcceleration.BackColor = Color.FromArgb(255, 255, 0)
        pbBendingMoment.BackColor = Color.FromArgb(255, 50, 50)
        pbShearForce.BackColor = Color.FromArgb(100, 100, 255)
        pbAxialForce.BackColor = Color.FromArgb(0, 215, 0)
        pbDeformation1.BackColor = Color.Coral
        ' Assigning Value to a NumericUpDown throws ArgumentOutOfRangeException if 80 lies outside
        ' that control's Minimum to Maximum range.
        TransparencyAxialForce.Value = 80D
        TransparencyShearForce.Value = 80D
        TransparencyBendingMoment.Value = 80D
        SettingsModule.ApplySettings()
    End Sub

    ''' <summary>
    ''' Each setting drives a pair of radio buttons, one set to the value and the other to its
    ''' negation, so exactly one of each pair ends up checked. Setting Checked raises the
    ''' CheckedChanged handlers below, which return at once while JustLoadedForm is set. That keeps
    ''' this load from writing settings back or calling ApplySettings, so the pictures are chosen
    ''' here directly.
    ''' </summary>
    Private Sub LoadSettings()
        custom3.Checked = My.Settings.DrawNVM_AxialPositiveInTension
        norm3.Checked = Not My.Settings.DrawNVM_AxialPositiveInTension
        custom2.Checked = My.Settings.DrawNVM_ShearPositiveClockwise
        norm2.Checked = Not My.Settings.DrawNVM_ShearPositiveClockwise
        custom.Checked = My.Settings.DrawNVM_MomentPositiveBottomFiberTension
        norm.Checked = Not My.Settings.DrawNVM_MomentPositiveBottomFiberTension
        standard.Checked = My.Settings.DrawNVM_ALLPositiveDirectionBottomFiber
        historyNext.Checked = Not My.Settings.DrawNVM_ALLPositiveDirectionBottomFiber
        radioGravityY.Checked = My.Settings.Results_ElementLocalForcesAsDiagrams
        radioGravityZ.Checked = Not My.Settings.Results_ElementLocalForcesAsDiagrams
        radio3D.Checked = My.Settings.Results_AnalysisReportUseColors
        radio2D.Checked = Not My.Settings.Results_AnalysisReportUseColors
        Dim imageNumber As Integer
        If standard.Checked Then
            imageNumber = 1
        Else
            imageNumber = 2
        End If
        ' ImageList indexes are zero-based, so imageNumber 1 gives Images(0). imgListHeader holds
        ' the two positive-direction pictures at 0 and 1.
        historyBack.Image = imgListHeader.Images(imageNumber - 1)
        If custom.Checked Then
            imageNumber = 5
        Else
            imageNumber = 6
        End If
        ' In imglistTileView, axial uses indices 0/1, shear uses 2/3 and moment uses 4/5. These
        ' numbers must match the ones in the CheckedChanged handlers below.
        pictureBox2.Image = imglistTileView.Images(imageNumber - 1)
        If custom2.Checked Then
            imageNumber = 3
        Else
            imageNumber = 4
        End If
        ' For example, with custom2 checked imageNumber is 3 and the shear picture is Images(2);
        ' with it unchecked the picture is Images(3).
        pictureBox3.Image = imglistTileView.Images(imageNumber - 1)
        If custom3.Checked Then
            imageNumber = 1
        Else
            imageNumber = 2
        End If
        ' The axial picture uses the first pair: custom3 checked gives Images(0), otherwise
        ' Images(1).
        pictureBox4.Image = imglistTileView.Images(imageNumber - 1)
    End Sub

    ''' <summary>
    ''' Turns commas into periods as the user types, so 2,5 becomes 2.5. Val in the validator reads
    ''' that as 2.5 instead of stopping at the comma and returning 2. Assigning Text moves the caret
    ''' to the start, so its position is saved and restored. The replacement swaps one character for
    ''' one, so the saved index still points to the same place.
    ''' </summary>
    Private Sub DecimalTextBox_TextChanged(sender As Object, e As EventArgs) Handles drawGridSize.TextChanged, drawSnapSize.TextChanged
        Dim selectionStart As Integer
        Dim textBox As TextBox = CType(sender, TextBox)
        If textBox.Text.Contains("") Then
            selectionStart = textBox.SelectionStart
            textBox.Text = textBox.Text.Replace(","c, "."c)
            textBox.SelectionStart = selectionStart
        End If
    End Sub

    ''' <summary>
    ''' If the box still carries a non-empty error message, the first key pressed wipes the text and
    ''' the error marking so the user starts over, and the key is marked as handled.
    ''' </summary>
    Private Sub NumericTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles drawGridSize.KeyDown, drawSnapSize.KeyDown
        Dim textBox As TextBox = CType(sender, TextBox)
        If errorProvider.GetError(textBox) <> String.Empty Then
            textBox.Text = String.Empty
            errorProvider.SetError(textBox, String.Empty)
            textBox.BackColor = SystemColors.Window
            e.Handled = True
        End If
        ' SuppressKeyPress keeps the Return key from reaching the text box as input.
        If e.KeyCode = Keys.Return Then
            e.SuppressKeyPress = True
            SendKeys.Send("")
        End If
    End Sub

    ''' <summary>
    ''' Rejects text that IsNumeric refuses and any value of zero or below, so "0" or "-1" fail
    ''' while "0.5" passes. Setting e.Cancel keeps focus in the box, and the text is selected so the
    ''' next keystroke replaces it. The LightCoral back colour marks the error until Validated
    ''' resets it.
    ''' </summary>
    Private Sub NumericTextBox_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles drawGridSize.Validating, drawSnapSize.Validating
        Dim textBox As TextBox = CType(sender, TextBox)
        If Not IsNumeric(textBox.Text) OrElse Val(textBox.Text) <= 0 Then
            e.Cancel = True
            textBox.Select(0, textBox.Text.Length)
            errorProvider.SetError(textBox, "")
            textBox.BackColor = Color.LightCoral
        End If
    End Sub

    ''' <summary>
    ''' Runs only when Validating did not cancel, so the text here is a positive number. The
    ''' notification is chosen by control name and includes the current setting value, and
    ''' ApplySettings runs last.
    ''' </summary>
    Private Sub NumericTextBox_Validated(sender As Object, e As EventArgs) Handles drawGridSize.Validated, drawSnapSize.Validated
        Dim textBox As TextBox = CType(sender, TextBox)
        errorProvider.SetError(textBox, String.Empty)
        textBox.BackColor = SystemColors.Window
        Select Case textBox.Name
            Case "drawGridSize"
                StatusNotifier.ShowNotification(GetMessageHost(), "" & My.Settings.DrawGeneral_GridSize, StatusNotifier.NotificationKind.Information, 4.0F)
            Case "drawSnapSize"
                StatusNotifier.ShowNotification(GetMessageHost(), "" & My.Settings.DrawGeneral_SnapSize, StatusNotifier.NotificationKind.Information, 4.0F)
        End Select
        SettingsModule.ApplySettings()
    End Sub

    ''' <summary>
    ''' Despite the button's name, this only closes the dialog. After Dispose this instance cannot
    ''' be shown again.
    ''' </summary>
    Private Sub Close_Click(sender As Object, e As EventArgs) Handles btnRestoreProjectDim.Click
        ' Closed first: under Mono, disposing a form shown with ShowDialog leaves its owner disabled.
        Close()
        Dispose()
    End Sub

    ''' <summary>
    ''' Display toggles apply when a key or mouse button is released, like the status-bar handlers
    ''' above, but without refreshing FrmMain's status bar.
    ''' </summary>
    Private Sub Setting_KeyUp(sender As Object, e As KeyEventArgs) Handles nodesShow.KeyUp, nodesShowNumbers.KeyUp, nodesShowConstraints.KeyUp, nodesShowCoords.KeyUp,
            nodesShowSprings.KeyUp, nodesShowSpringValues.KeyUp, elementsShowLine.KeyUp, elementsShowNumbers.KeyUp, elementsShowHinges.KeyUp,
            elementsShowOrientation.KeyUp, elementsShowMaterials.KeyUp, elementsShowSections.KeyUp, elementsShowLength.KeyUp, loadsShowNodalLoads.KeyUp,
            loadsShowNodalLoadValues.KeyUp, loadsShowElementalLoads.KeyUp, loadsShowElementalLoadValues.KeyUp, loadsShowAcceleration.KeyUp,
            loadsShowValues.KeyUp, diagramsShowExtremumValues.KeyUp, diagramsShowIntermediateValues.KeyUp, diagramsShowIntermediateLines.KeyUp,
            diagramsShowFill.KeyUp
        SettingsModule.ApplySettings()
    End Sub

    Private Sub Setting_MouseUp(sender As Object, e As MouseEventArgs) Handles nodesShow.MouseUp, nodesShowNumbers.MouseUp, nodesShowConstraints.MouseUp, nodesShowCoords.MouseUp,
            nodesShowSprings.MouseUp, nodesShowSpringValues.MouseUp, elementsShowLine.MouseUp, elementsShowNumbers.MouseUp, elementsShowHinges.MouseUp,
            elementsShowOrientation.MouseUp, elementsShowMaterials.MouseUp, elementsShowSections.MouseUp, elementsShowLength.MouseUp, loadsShowNodalLoads.MouseUp,
            loadsShowNodalLoadValues.MouseUp, loadsShowElementalLoads.MouseUp, loadsShowElementalLoadValues.MouseUp, loadsShowAcceleration.MouseUp,
            loadsShowValues.MouseUp, diagramsShowExtremumValues.MouseUp, diagramsShowIntermediateValues.MouseUp, diagramsShowIntermediateLines.MouseUp,
            diagramsShowFill.MouseUp
        SettingsModule.ApplySettings()
    End Sub

    ''' <summary>
    ''' Unlike the release handlers, this applies nothing while JustLoadedForm is set, so values
    ''' assigned during loading do not trigger ApplySettings.
    ''' </summary>
    Private Sub Setting_ValueChanged(sender As Object, e As EventArgs)
        If Not JustLoadedForm Then
            SettingsModule.ApplySettings()
        End If
    End Sub

    ''' <summary>
    ''' Return is swallowed for the transparency, decimal and diagram spinners so it does not act as
    ''' a key press inside the control.
    ''' </summary>
    Private Sub Control_KeyDown(sender As Object, e As KeyEventArgs) Handles TransparencyAxialForce.KeyDown, TransparencyShearForce.KeyDown,
            TransparencyBendingMoment.KeyDown, diagramsCut.KeyDown, diagramsNormal.KeyDown, numDecimalsDisplacement.KeyDown,
            numDecimalsRotation.KeyDown, btnLengthDec.KeyDown, numDecimalsMoment.KeyDown
        If e.KeyCode = Keys.Return Then
            e.SuppressKeyPress = True
            SendKeys.Send("")
        End If
    End Sub

    ''' <summary>
    ''' The code reads child control 1 as the typed text. If the user leaves it blank, the value is
    ''' forced to zero so the control never keeps an empty entry. Zero must lie within each
    ''' control's Minimum and Maximum, or the Value assignment throws.
    ''' </summary>
    Private Sub NumericUpDown_Leave(sender As Object, e As EventArgs) Handles TransparencyAxialForce.Leave, TransparencyShearForce.Leave,
            TransparencyBendingMoment.Leave, diagramsCut.Leave, diagramsNormal.Leave, numDecimalsDisplacement.Leave,
            numDecimalsRotation.Leave, btnLengthDec.Leave, numDecimalsMoment.Leave
        Dim numericUpDown As NumericUpDown = CType(sender, NumericUpDown)
        If numericUpDown.Controls(1).Text = String.Empty Then
            numericUpDown.Controls(1).Text = ""
            numericUpDown.Value = Decimal.Zero
        End If
    End Sub

    ''' <summary>
    ''' Both radio buttons raise CheckedChanged on each switch, once for the button turning off and
    ''' once for the one turning on. The value is always read from custom3, so both runs store the
    ''' same setting and pick the same picture. The indices 1 and 2 here must match LoadSettings.
    ''' </summary>
    Private Sub AxialDirection_CheckedChanged(sender As Object, e As EventArgs) Handles norm3.CheckedChanged, custom3.CheckedChanged
        If JustLoadedForm Then
            Return
        End If
        My.Settings.DrawNVM_AxialPositiveInTension = custom3.Checked
        Dim imageNumber As Integer
        If custom3.Checked Then
            imageNumber = 1
        Else
            imageNumber = 2
        End If
        pictureBox4.Image = imglistTileView.Images(imageNumber - 1)
        SettingsModule.ApplySettings()
    End Sub

    ''' <summary>
    ''' custom2 alone decides the stored value and the picture, so the result does not depend on
    ''' which button of the pair raised the event.
    ''' </summary>
    Private Sub ShearDirection_CheckedChanged(sender As Object, e As EventArgs) Handles norm2.CheckedChanged, custom2.CheckedChanged
        If JustLoadedForm Then
            Return
        End If
        My.Settings.DrawNVM_ShearPositiveClockwise = custom2.Checked
        Dim imageNumber As Integer
        If custom2.Checked Then
            imageNumber = 3
        Else
            imageNumber = 4
        End If
        pictureBox3.Image = imglistTileView.Images(imageNumber - 1)
        SettingsModule.ApplySettings()
    End Sub

    ''' <summary>
    ''' This handles both buttons of the pair, so it runs twice per switch. The value written always
    ''' comes from custom, so both runs store the same result.
    ''' </summary>
    Private Sub MomentDirection_CheckedChanged(sender As Object, e As EventArgs) Handles norm.CheckedChanged, custom.CheckedChanged
        If JustLoadedForm Then
            Return
        End If
        My.Settings.DrawNVM_MomentPositiveBottomFiberTension = custom.Checked
        Dim imageNumber As Integer
        If custom.Checked Then
            imageNumber = 5
        Else
            imageNumber = 6
        End If
        pictureBox2.Image = imglistTileView.Images(imageNumber - 1)
        SettingsModule.ApplySettings()
    End Sub

    ''' <summary>
    ''' Uses imgListHeader rather than imglistTileView: standard checked gives Images(0),
    ''' historyNext checked gives Images(1).
    ''' </summary>
    Private Sub PositiveDirection_CheckedChanged(sender As Object, e As EventArgs) Handles historyNext.CheckedChanged, standard.CheckedChanged
        If JustLoadedForm Then
            Return
        End If
        My.Settings.DrawNVM_ALLPositiveDirectionBottomFiber = standard.Checked
        Dim imageNumber As Integer
        If standard.Checked Then
            imageNumber = 1
        Else
            imageNumber = 2
        End If
        historyBack.Image = imgListHeader.Images(imageNumber - 1)
        SettingsModule.ApplySettings()
    End Sub

    ''' <summary>
    ''' LoadSettings must run before JustLoadedForm is cleared. In the other order, its radio-button
    ''' assignments would fire the handlers, rewriting settings and calling ApplySettings during
    ''' load.
    ''' </summary>
    Private Sub FrmSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadSettings()
        JustLoadedForm = False
    End Sub

    ''' <summary>
    ''' radioGravityY alone decides the stored value, so both events of a switch write the same
    ''' result.
    ''' </summary>
    Private Sub ResultDiagrams_CheckedChanged(sender As Object, e As EventArgs) Handles radioGravityY.CheckedChanged, radioGravityZ.CheckedChanged
        If JustLoadedForm Then
            Return
        End If
        My.Settings.Results_ElementLocalForcesAsDiagrams = radioGravityY.Checked
        SettingsModule.ApplySettings()
    End Sub

    ''' <summary>
    ''' radio3D alone decides whether the analysis report uses colours, so both events of a switch
    ''' store the same value.
    ''' </summary>
    Private Sub ShowColours_CheckedChanged(sender As Object, e As EventArgs) Handles radio3D.CheckedChanged, radio2D.CheckedChanged
        If JustLoadedForm Then
            Return
        End If
        My.Settings.Results_AnalysisReportUseColors = radio3D.Checked
        SettingsModule.ApplySettings()
    End Sub

    ''' <summary>
    ''' Each restore handler resets its group in My.Settings, then applies settings and refreshes
    ''' FrmMain's status bar in that order, so the refresh follows the applied defaults.
    ''' </summary>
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
    ''' Runs all six group resets before a single ApplySettings and status bar refresh, so the full
    ''' set of defaults is applied once rather than after each group.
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
        StatusNotifier.ShowNotification(GetMessageHost(), "", StatusNotifier.NotificationKind.Information, 4.0F)
    End Sub

    ''' <summary>
    ''' Reads each setting's DefaultValue from the settings property collection and converts it with
    ''' CBool or CStr to that setting's type; grid and snap sizes are kept as strings. Only
    ''' My.Settings changes here, so the caller must apply settings and refresh the status bar, as
    ''' the click handlers do.
    ''' </summary>
    Public Sub RestoreDefaultsGeneral()
        My.Settings.DrawGeneral_ShowAxes = CBool(My.Settings.Properties("").DefaultValue)
        My.Settings.DrawGeneral_ShowGrid = CBool(My.Settings.Properties("").DefaultValue)
        My.Settings.DrawGeneral_GridSize = CStr(My.Settings.Properties("").DefaultValue)
        My.Settings.DrawGeneral_SnapModeOption = CBool(My.Settings.Properties("").DefaultValue)
        My.Settings.DrawGeneral_SnapToNodeOption = CBool(My.Settings.Properties("").DefaultValue)
        My.Settings.DrawGeneral_SnapSize = CStr(My.Settings.Properties("").DefaultValue)
        My.Settings.Program_AllowToCheckForUpdates = CBool(My.Settings.Properties("").DefaultValue)
    End Sub
End Class
