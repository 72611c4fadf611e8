Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Form Settings"

    '''<summary>Apply Settings To Controls</summary>
    Public Sub ApplySettingsToControls(ByVal TabID As Int32)
        ' Raising this flag first makes the CheckedChanged handlers in this region exit before
        ' writing to Settings, so loading values into the controls does not echo them straight
        ' back. NvmRadioButtonChanged still updates its icons before it checks the flag.
        DoNotUpdateSettingsFromControls = True

        ' TabID 0 loads every group below, and 1 to 7 each load one group only. For example, 3
        ' touches just the NVM diagram controls. Any other value loads nothing, but the flag is
        ' still set and cleared.
        If TabID = 1 OrElse TabID = 0 Then
            ' Each group copies stored values into its controls only. Reading the controls back
            ' into Settings is left to the change handlers further down.
            GetCheckBox1().Checked = Settings.DrawGeneral_ShowAxes
            GetCheckBox2().Checked = Settings.DrawGeneral_ShowGrid
            ' This pairing matches the "DoCheckForUpdatesAtStartupCheckBox" case in
            ' GeneralCheckBoxChanged, which writes the same setting back from the same box.
            AutoSaveCheckBox().Checked = Settings.Program_AllowToCheckForUpdates
            ' Assigning Text raises TextChanged, so NormalizeDecimalSeparator also runs on the
            ' loaded grid and snap sizes. Validating is not raised here because focus does not
            ' move.
            GetTextBox1().Text = Settings.DrawGeneral_GridSize
            GetCheckBox3().Checked = Settings.DrawGeneral_SnapModeOption
            GetTextBox2().Text = Settings.DrawGeneral_SnapSize
            GetCheckBox4().Checked = Settings.DrawGeneral_SnapToNodeOption
        End If

        If TabID = 2 OrElse TabID = 0 Then
            ' The getter numbers do not follow the setting order. For example, GetCheckBox05 holds
            ' nodal loads and GetCheckBox03 holds nodal load values. Any change here must match
            ' the getter used in the same case of ModelCheckBoxChanged.
            GetCheckBox18().Checked = Settings.DrawModel_NodShowNodes
            GetCheckBox17().Checked = Settings.DrawModel_NodShowNum
            GetCheckBox16().Checked = Settings.DrawModel_NodShowConstraints
            GetCheckBox15().Checked = Settings.DrawModel_NodShowCoords
            GetCheckBox14().Checked = Settings.DrawModel_NodShowSprings
            GetCheckBox13().Checked = Settings.DrawModel_NodShowSpringValues
            GetCheckBox12().Checked = Settings.DrawModel_EleShowLines
            GetCheckBox11().Checked = Settings.DrawModel_EleShowNum
            GetCheckBox10().Checked = Settings.DrawModel_EleShowHinges
            GetCheckBox09().Checked = Settings.DrawModel_EleShowOrientation
            GetCheckBox08().Checked = Settings.DrawModel_EleShowMaterials
            GetCheckBox07().Checked = Settings.DrawModel_EleShowSections
            GetCheckBox06().Checked = Settings.DrawModel_EleShowLengths
            GetCheckBox05().Checked = Settings.DrawModel_LoadsShowNodal
            GetCheckBox03().Checked = Settings.DrawModel_LoadsShowNodalValues
            GetCheckBox04().Checked = Settings.DrawModel_LoadsShowElemental
            GetCheckBox02().Checked = Settings.DrawModel_LoadsShowElementalValues
            GetCheckBox01().Checked = Settings.DrawModel_AccelShowVectors
            GetCheckBox5().Checked = Settings.DrawModel_AccelShowValues
            ' With the flag raised, the CheckedChanged events from this pair reach
            ' ResultantForcesChanged but stop at its guard.
            GetRadioButton1().Checked = Settings.DrawModel_LoadsResultantForcesOption
            ' Both buttons of each pair are set explicitly so exactly one ends up checked whatever
            ' the previous state was.
            GetRadioButton2().Checked = Not Settings.DrawModel_LoadsResultantForcesOption
        End If

        If TabID = 3 OrElse TabID = 0 Then
            GetCheckBox22().Checked = Settings.DrawNVM_ShowNodalValues
            ShowGridCheckBox().Checked = Settings.DrawNVM_ShowMinMaxValues
            ShowNodesCheckBox().Checked = Settings.DrawNVM_ShowZeroValues
            GetCheckBox21().Checked = Settings.DrawNVM_ShowIntermediateValues
            GetCheckBox20().Checked = Settings.DrawNVM_ShowIntermediateLines
            GetCheckBox19().Checked = Settings.DrawNVM_ShowFill

            ' Each assignment that changes a button's state raises NvmRadioButtonChanged. That
            ' handler sets the matching diagram icon even though the flag is up, so the icons show
            ' the loaded sign conventions.
            GetRadioButton02().Checked = Settings.DrawNVM_ALLPositiveDirectionBottomFiber
            GetRadioButton01().Checked = Not Settings.DrawNVM_ALLPositiveDirectionBottomFiber
            GetRadioButton08().Checked = Settings.DrawNVM_AxialPositiveInTension
            GetRadioButton07().Checked = Not Settings.DrawNVM_AxialPositiveInTension
            GetRadioButton06().Checked = Settings.DrawNVM_ShearPositiveClockwise
            GetRadioButton05().Checked = Not Settings.DrawNVM_ShearPositiveClockwise
            GetRadioButton04().Checked = Settings.DrawNVM_MomentPositiveBottomFiberTension
            GetRadioButton03().Checked = Not Settings.DrawNVM_MomentPositiveBottomFiberTension
        End If

        If TabID = 4 OrElse TabID = 0 Then
            ' Only the BackColor of each box is set. PickColorClicked later reads the same
            ' BackColor back as the colour to store.
            GetPicture10().BackColor = Settings.ColorsGeneral_Axes
            GetPicture11().BackColor = Settings.ColorsGeneral_Grid
            GetPicture6().BackColor = Settings.ColorsGeneral_Background
            GetPictureBox08().BackColor = Settings.ColorsModel_Acceleration
            GetPicture4().BackColor = Settings.ColorsModel_ElementalLoads
            GetPicture2().BackColor = Settings.ColorsModel_Elements
            GetPicture3().BackColor = Settings.ColorsModel_NodalLoads
            GetPictureBox09().BackColor = Settings.ColorsModel_Nodes
            ScalePictureBox().BackColor = Settings.ColorsGUI_ActiveElement
            ExportPictureBox().BackColor = Settings.ColorsGUI_ActiveNode
            NotePictureBox().BackColor = Settings.ColorsGUI_CursorValues
            ResultPictureBox().BackColor = Settings.ColorsGUI_SnapRectangle
            AboutPictureBox().BackColor = Settings.ColorsGUI_ZoomWindow
            GetPictureBox05().BackColor = Settings.ColorsNVM_AxialForce
            GetPictureBox07().BackColor = Settings.ColorsNVM_BendingMoment
            GetPictureBox06().BackColor = Settings.ColorsNVM_ShearForce
            ' NumericUpDown.Value throws ArgumentOutOfRangeException if the stored setting lies
            ' outside the control's Minimum and Maximum.
            GetNumericUpDown03().Value = Settings.ColorsNVM_FillTransparencyAxialForce
            ' These two lines have the same range rule as the line above. A stored transparency
            ' outside the control's bounds stops this method at that point.
            GetNumericUpDown02().Value = Settings.ColorsNVM_FillTransparencyShearForce
            GetNumericUpDown01().Value = Settings.ColorsNVM_FillTransparencyBendingMoment
            DiagramPictureBox().BackColor = Settings.ColorsD_DeformedModel
            TitlePictureBox().BackColor = Settings.ColorsF_SupportReactions
            OutputChartBox().BackColor = Settings.ColorsF_ElementEndForces
            OutputPictureBox().BackColor = Settings.ColorsF_EquilibriumCalculations
        End If

        If TabID = 5 OrElse TabID = 0 Then
            ' The decimal counts are assigned through implicit conversion to the Decimal type of
            ' NumericUpDown.Value, and each must lie within that control's bounds.
            GetNumeric22().Value = Settings.Decimals_Coordinate
            GetNumeric21().Value = Settings.Decimals_Length
            GetNumeric24().Value = Settings.Decimals_Displacement
            GetNumeric25().Value = Settings.Decimals_Rotation
            GetNumeric23().Value = Settings.Decimals_Force
            GetNumeric26().Value = Settings.Decimals_Moment
        End If

        If TabID = 6 OrElse TabID = 0 Then
            GetNumeric32().Value = Settings.FontSize_PictureTitle
            GetNumeric31().Value = Settings.FontSize_Axes
            GetNumeric37().Value = Settings.FontSize_Nodes
            GetNumeric40().Value = Settings.FontSize_Elements
            GetNumeric46().Value = Settings.FontSize_NodalLoads
            GetNumeric43().Value = Settings.FontSize_ElementalLoads
            GetNumeric41().Value = Settings.FontSize_Acceleration
            GetNumeric34().Value = Settings.FontSize_NVMNodalValues
            GetNumeric59().Value = Settings.FontSize_NVMIntermediateValues
            ' Only these two lines convert explicitly with CDec. The other font-size lines rely on
            ' implicit conversion to Decimal.
            LoadUpDown().Value = CDec(Settings.FontSize_NVMDFCursorPositions)
            GetNumeric61().Value = Settings.FontSize_NVMDFCursorValues
            LengthUpDown().Value = Settings.FontSize_FSupportReactions
            SupportUpDown().Value = CDec(Settings.FontSize_FElementEndForces)
            WidthUpDown().Value = Settings.FontSize_FEquilibriumCalculations
        End If

        If TabID = 7 OrElse TabID = 0 Then
            ' The Results group uses the same two-button pattern as the other radio pairs. The
            ' first button of each pair is checked when the setting is True.
            GetRadio56().Checked = Settings.Results_ElementLocalForcesAsDiagrams
            GetRadio57().Checked = Not Settings.Results_ElementLocalForcesAsDiagrams
            GetRadio52().Checked = Settings.Results_AnalysisReportUseColors
            GetRadio53().Checked = Not Settings.Results_AnalysisReportUseColors
        End If

        ' Lowering the flag again is the last step, so user edits made after loading reach
        ' Settings once more.
        DoNotUpdateSettingsFromControls = False
    End Sub

    ''' <summary>
    ''' This is one of four restore handlers with the same shape. Each passes its tab number,
    ''' redraws the main picture and refreshes the status bar items.
    ''' </summary>
    Private Overloads Sub RestoreGeneralDefaults(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetButton8.Click
        ' Tab number 1 matches the General group numbering in ApplySettingsToControls. The picture
        ' is redrawn afterwards so the defaults show at once.
        Call RestoreDefaultSettings(1)
        ' The main picture is rendered from Settings together with the current view and export
        ' settings held in AppState, so it is redrawn after any option changes.
        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
        Call SetStatusBarItems()
    End Sub
    Private Overloads Sub GeneralCheckBoxChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCheckBox1.CheckedChanged, GetCheckBox2.CheckedChanged, GetCheckBox3.CheckedChanged, GetCheckBox4.CheckedChanged, AutoSaveCheckBox.CheckedChanged
        ' The guard is true only while ApplySettingsToControls is running, and it leaves Settings
        ' untouched during a load.
        If DoNotUpdateSettingsFromControls Then Exit Sub
        ' The cast assumes the sender is a CheckBox, which holds because only check boxes are
        ' wired to this handler. The case branches read the box through its getter rather than the
        ' sender, so each name must belong to the control that the getter returns.
        With CType(sender, CheckBox)
            ' Cases match the control's Name string, so renaming a control in the designer stops
            ' its setting from being saved without any error.
            Select Case .Name
                Case "ShowAxesCheckBox_tab1" : Settings.DrawGeneral_ShowAxes = GetCheckBox1().Checked
                Case "ShowGridCheckBox_Tab1" : Settings.DrawGeneral_ShowGrid = GetCheckBox2().Checked
                Case "SnapOnOffRadioButton_Tab1" : Settings.DrawGeneral_SnapModeOption = GetCheckBox3().Checked
                Case "SnapToNodeCheckBox_Tab1" : Settings.DrawGeneral_SnapToNodeOption = GetCheckBox4().Checked
                ' This is the only case here that writes a Program_ setting rather than a
                ' DrawGeneral_ one.
                Case "DoCheckForUpdatesAtStartupCheckBox" : Settings.Program_AllowToCheckForUpdates = AutoSaveCheckBox().Checked
            End Select
        End With
        ' Of the option handlers here, only the general tab's refreshes the status bar items.
        Call SetStatusBarItems()
        ' The redraw and the status bar refresh run even when the name matched no case.
        Call ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
    End Sub
    ''' <summary>
    ''' Val only treats a period as the decimal separator, so "1,5" would read as 1. Replacing the
    ''' comma first makes it read as 1.5. The caret is restored because assigning Text resets it.
    ''' One character replaces one, so the old position still fits the text.
    ''' </summary>
    Private Sub NormalizeDecimalSeparator(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetTextBox1.TextChanged, GetTextBox2.TextChanged
        ' This holds the caret position across the Text assignment below.
        Dim pos As Integer
        With CType(sender, TextBox)
            ' Assigning Text raises TextChanged again, but that second pass finds no comma and
            ' stops, so the handler nests only once. For example, typing "1,5" with the caret at 3
            ' yields "1.5" with the caret still at 3.
            If .Text.Contains(",") Then
                pos = .SelectionStart
                .Text = .Text.Replace(","c, "."c)
                .SelectionStart = pos
            End If
        End With
    End Sub
    ''' <summary>
    ''' If the box is still marked with a validation error, the first key press wipes the text,
    ''' clears the mark and is swallowed. The user then starts over on an empty box.
    ''' </summary>
    Private Sub ClearInvalidInputOnKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GetTextBox1.KeyDown, GetTextBox2.KeyDown
        With CType(sender, TextBox)
            ' GetError returns an empty string when no error is set. A box that passed validation
            ' therefore goes on to the Enter check with its text untouched.
            If GetErrorProvider1().GetError(CType(sender, Control)) <> String.Empty Then
                .Text = String.Empty
                GetErrorProvider1().SetError(CType(sender, Control), String.Empty)
                ' Undoes the LightCoral background set by ValidatePositiveNumberInput.
                .BackColor = SystemColors.Window
                ' This check runs separately from the one below, so Enter in a box marked with an
                ' error both clears it and moves focus.
                e.Handled = True
            End If

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                ' Enter is turned into Tab so focus leaves the box, which raises validation on it.
                ' SuppressKeyPress keeps the Enter key itself from reaching the box.
                SendKeys.Send("{TAB}")
            End If
        End With
    End Sub
    ''' <summary>
    ''' Focus leaving GetTextBox1 or GetTextBox2 runs this check. Cancelling keeps focus in the box,
    ''' and Validated, and with it ApplyGeneralTextValue, is raised only when neither branch sets
    ''' Cancel.
    ''' </summary>
    Private Sub ValidatePositiveNumberInput(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GetTextBox1.Validating, GetTextBox2.Validating
        With CType(sender, TextBox)
            ' Accepted range is 0.00001 to 100000 inclusive. For example, "0" and "-2" are
            ' rejected, "0.5" is accepted and "200000" is rejected. Non-numeric text fails
            ' IsNumeric before Val is reached.
            If Not IsNumeric(.Text) OrElse Val(.Text) < 0.00001 Then
                ' Cancel the event and select the text to be corrected by the user. 
                e.Cancel = True
                ' Selecting the whole text lets the next typed character replace it. However, the
                ' KeyDown handler clears the box first while the error mark is set.
                .Select(0, .Text.Length)

                ' Set the error message. 
                GetErrorProvider1().SetError(CType(sender, Control), "Value must be between " & 0.00001)
                ' The coloured background stays until ApplyGeneralTextValue or a key press in the
                ' box clears it.
                .BackColor = Color.LightCoral
            ElseIf Val(.Text) > 100000 Then
                ' Cancel the event and select the text to be corrected by the user. 
                e.Cancel = True
                ' This is the same recovery as the lower-bound branch: focus stays, the text is
                ' selected and the box is marked.
                .Select(0, .Text.Length)

                ' Set the error message. 
                GetErrorProvider1().SetError(CType(sender, Control), "Value must be between " & 100000)
                ' Both failing branches leave the same error mark and colour.
                ' ClearInvalidInputOnKeyDown only checks that an error exists, so it treats them
                ' alike.
                .BackColor = Color.LightCoral
            End If
        End With
    End Sub
    ''' <summary>
    ''' Validated follows only a Validating that was not cancelled, so Val here always sees text in
    ''' the range 0.00001 to 100000.
    ''' </summary>
    Private Sub ApplyGeneralTextValue(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetTextBox1.Validated, GetTextBox2.Validated
        With CType(sender, TextBox)
            ' Clears the error mark and colour left by an earlier failed check before storing the
            ' new value.
            GetErrorProvider1().SetError(CType(sender, Control), String.Empty)
            .BackColor = SystemColors.Window
            ' As in the check box handlers, the case is chosen by control name while the value is
            ' read through the getter.
            Select Case .Name
                ' The status message shows the value as stored after Val, not the raw text typed.
                Case "GridSizeTextBox_Tab1" : Settings.DrawGeneral_GridSize = Val(GetTextBox1().Text) : Call StatusNotifier.ShowNotification(GetLabel1(), msg.ShowStatusBarMessage_Item03_GridSize & Settings.DrawGeneral_GridSize, StatusNotifier.NotificationKind.Information, 4.0F)
                ' The snap size follows the same path as the grid size: it is stored through Val,
                ' reported in the status label and then drawn.
                Case "SnapSizeTextBox_Tab1" : Settings.DrawGeneral_SnapSize = Val(GetTextBox2().Text) : Call StatusNotifier.ShowNotification(GetLabel1(), msg.ShowStatusBarMessage_Item04_SnapSize & Settings.DrawGeneral_SnapSize, StatusNotifier.NotificationKind.Information, 4.0F)
            End Select
        End With
        ' The redraw uses the new grid or snap size at once, even if nothing else changed.
        Call ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
    End Sub

    ''' <summary>
    ''' This restore handler has the same steps as the General one but passes tab 2.
    ''' </summary>
    Private Overloads Sub RestoreModelDefaults(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetButton10.Click
        ' Tab number 2 matches the Model group in ApplySettingsToControls.
        Call RestoreDefaultSettings(2)
        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
        Call SetStatusBarItems()
    End Sub
    Private Overloads Sub ModelCheckBoxChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCheckBox18.CheckedChanged, GetCheckBox17.CheckedChanged, GetCheckBox16.CheckedChanged, GetCheckBox15.CheckedChanged, GetCheckBox14.CheckedChanged, GetCheckBox13.CheckedChanged, GetCheckBox12.CheckedChanged, GetCheckBox11.CheckedChanged, GetCheckBox10.CheckedChanged, GetCheckBox09.CheckedChanged, GetCheckBox08.CheckedChanged, GetCheckBox07.CheckedChanged, GetCheckBox06.CheckedChanged, GetCheckBox05.CheckedChanged, GetCheckBox03.CheckedChanged, GetCheckBox04.CheckedChanged, GetCheckBox02.CheckedChanged, GetCheckBox01.CheckedChanged, GetCheckBox5.CheckedChanged
        ' While values are being loaded, none of the 19 model check boxes writes back.
        If DoNotUpdateSettingsFromControls Then Exit Sub
        With CType(sender, CheckBox)
            ' This handler is wired to 19 check boxes and has 19 cases, one for each. A box added
            ' to the Handles list without a case here changes nothing but still triggers a redraw.
            Select Case .Name
                Case "ShowNodesCheckBox_Tab2" : Settings.DrawModel_NodShowNodes = GetCheckBox18().Checked
                Case "ShowNumbersCheckBox_Tab2" : Settings.DrawModel_NodShowNum = GetCheckBox17().Checked
                Case "ShowConstraintsCheckBox_Tab2" : Settings.DrawModel_NodShowConstraints = GetCheckBox16().Checked
                Case "ShowCoordinatesCheckBox_Tab2" : Settings.DrawModel_NodShowCoords = GetCheckBox15().Checked
                Case "ShowSpringsCheckBox_Tab2" : Settings.DrawModel_NodShowSprings = GetCheckBox14().Checked
                Case "ShowSpringValuesCheckBox_Tab2" : Settings.DrawModel_NodShowSpringValues = GetCheckBox13().Checked
                'Elements
                Case "ShowLinesCheckBox_Tab2" : Settings.DrawModel_EleShowLines = GetCheckBox12().Checked
                Case "ShowElementNumbersCheckBox_Tab2" : Settings.DrawModel_EleShowNum = GetCheckBox11().Checked
                Case "ShowHingesCheckBox_Tab2" : Settings.DrawModel_EleShowHinges = GetCheckBox10().Checked
                Case "ShowOrientationCheckBox_Tab2" : Settings.DrawModel_EleShowOrientation = GetCheckBox09().Checked
                Case "ShowMaterialsCheckBox_Tab2" : Settings.DrawModel_EleShowMaterials = GetCheckBox08().Checked
                Case "ShowSectionsCheckBox_Tab2" : Settings.DrawModel_EleShowSections = GetCheckBox07().Checked
                Case "ShowElementLengthsCheckBox_Tab2" : Settings.DrawModel_EleShowLengths = GetCheckBox06().Checked
                'Loads
                Case "ShowNodalCheckBox_Tab2" : Settings.DrawModel_LoadsShowNodal = GetCheckBox05().Checked
                Case "ShowNodalValuesCheckBox_Tab2" : Settings.DrawModel_LoadsShowNodalValues = GetCheckBox03().Checked
                Case "ShowElementalCheckBox_Tab2" : Settings.DrawModel_LoadsShowElemental = GetCheckBox04().Checked
                Case "ShowElementalValuesCheckBox_Tab2" : Settings.DrawModel_LoadsShowElementalValues = GetCheckBox02().Checked
                'Accelerations
                Case "ShowAccelerationsCheckBox_Tab2" : Settings.DrawModel_AccelShowVectors = GetCheckBox01().Checked
                Case "ShowAccelerationValuesCheckBox_Tab2" : Settings.DrawModel_AccelShowValues = GetCheckBox5().Checked
            End Select
        End With
        Call ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
    End Sub
    ''' <summary>
    ''' When both buttons share a container, a switch raises this event on both of them, so the
    ''' picture may be rendered twice for one click.
    ''' </summary>
    Private Overloads Sub ResultantForcesChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetRadioButton1.CheckedChanged, GetRadioButton2.CheckedChanged
        If DoNotUpdateSettingsFromControls Then Exit Sub
        ' Only the first button is read, so a change from either button of the pair stores the
        ' same value.
        Settings.DrawModel_LoadsResultantForcesOption = GetRadioButton1().Checked
        ' The render follows every stored change, so the resultant forces option shows in the
        ' model view at once.
        Call ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
    End Sub

    ''' <summary>
    ''' This restore handler passes tab 3 and then redraws and refreshes the status bar like the
    ''' others.
    ''' </summary>
    Private Overloads Sub RestoreNvmDefaults(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetButton01.Click
        ' Tab number 3 matches the NVM diagram group in ApplySettingsToControls.
        Call RestoreDefaultSettings(3)
        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
        Call SetStatusBarItems()
    End Sub
    Private Overloads Sub NvmCheckBoxChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCheckBox22.CheckedChanged, ShowGridCheckBox.CheckedChanged, ShowNodesCheckBox.CheckedChanged, GetCheckBox21.CheckedChanged, GetCheckBox20.CheckedChanged, GetCheckBox19.CheckedChanged
        ' This is the same load guard used by the other check box handlers.
        If DoNotUpdateSettingsFromControls Then Exit Sub
        With CType(sender, CheckBox)
            Select Case .Name
                Case "NodalValuesCheckBox_Tab3" : Settings.DrawNVM_ShowNodalValues = GetCheckBox22().Checked
                ' Here the ShowGridCheckBox getter holds the min/max option and ShowNodesCheckBox
                ' holds the zero-values option. These match the assignments in
                ' ApplySettingsToControls tab 3.
                Case "ShowMinMaxCheckBox_Tab3" : Settings.DrawNVM_ShowMinMaxValues = ShowGridCheckBox().Checked
                Case "ShowZeroValues_Tab3" : Settings.DrawNVM_ShowZeroValues = ShowNodesCheckBox().Checked
                Case "IntermediateValuesCheckBox_Tab3" : Settings.DrawNVM_ShowIntermediateValues = GetCheckBox21().Checked
                Case "IntermediateLinesCheckBox_Tab3" : Settings.DrawNVM_ShowIntermediateLines = GetCheckBox20().Checked
                Case "FillCheckBox_Tab3" : Settings.DrawNVM_ShowFill = GetCheckBox19().Checked
            End Select
        End With
        Call ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
    End Sub
    ''' <summary>
    ''' The icon is updated before the flag check so it follows the radio state even while
    ''' ApplySettingsToControls is loading values. Index is 1-based and the image list is read at
    ''' Index - 1. For example, bottom-fibre moment gives 5, which is ToolImages(4). The axial
    ''' direction pair uses IconImages 0/1, and the other pairs use ToolImages 0/1, 2/3 and 4/5.
    ''' </summary>
    Private Overloads Sub NvmRadioButtonChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetRadioButton01.CheckedChanged, GetRadioButton02.CheckedChanged, GetRadioButton03.CheckedChanged, GetRadioButton04.CheckedChanged, GetRadioButton05.CheckedChanged, GetRadioButton06.CheckedChanged, GetRadioButton07.CheckedChanged, GetRadioButton08.CheckedChanged
        ' Index is set only inside a matching case. For a name with no match it stays 0, but no
        ' image is read, so Index - 1 is never evaluated.
        With CType(sender, RadioButton)
            Dim Index As Int32
            Select Case .Name
                Case "AxialPositiveDirectionRadioButton1_Tab3", "AxialPositiveDirectionRadioButton2_Tab3"
                    ' Both buttons of the pair share this case, and the state is read from
                    ' GetRadioButton02 alone. For example, with 02 checked Index is 1 and
                    ' IconImages(0) is shown.
                    If GetRadioButton02().Checked Then Index = 1 Else Index = 2
                    GetPictureBox01().Image = IconImages().Images(Index - 1)
                Case "AxialPositiveAsTensionRadioButton_Tab3", "AxialPositiveAsCompressionRadioButton_Tab3"
                    If GetRadioButton08().Checked Then Index = 1 Else Index = 2
                    GetPictureBox04().Image = ToolImages().Images(Index - 1)
                Case "ShearPositiveClockwiseRadioButton_Tab3", "ShearPositiveCounterClockwiseRadioButton_Tab3"
                    If GetRadioButton06().Checked Then Index = 3 Else Index = 4
                    GetPictureBox03().Image = ToolImages().Images(Index - 1)
                Case "MomentPositiveBottomFiberTensionRadioButton_Tab3", "MomentPositiveTopFiberTensionRadioButton_Tab3"
                    If GetRadioButton04().Checked Then Index = 5 Else Index = 6
                    GetPictureBox02().Image = ToolImages().Images(Index - 1)
            End Select

            ' Settings are written only for user changes. The icon update above runs in both
            ' cases.
            If DoNotUpdateSettingsFromControls Then Exit Sub
            ' Each case reads the same button that chose the icon above, so the stored value and
            ' the icon always agree.
            Select Case .Name
                Case "AxialPositiveDirectionRadioButton1_Tab3", "AxialPositiveDirectionRadioButton2_Tab3" : Settings.DrawNVM_ALLPositiveDirectionBottomFiber = GetRadioButton02().Checked
                Case "AxialPositiveAsTensionRadioButton_Tab3", "AxialPositiveAsCompressionRadioButton_Tab3" : Settings.DrawNVM_AxialPositiveInTension = GetRadioButton08().Checked
                Case "ShearPositiveClockwiseRadioButton_Tab3", "ShearPositiveCounterClockwiseRadioButton_Tab3" : Settings.DrawNVM_ShearPositiveClockwise = GetRadioButton06().Checked
                Case "MomentPositiveBottomFiberTensionRadioButton_Tab3", "MomentPositiveTopFiberTensionRadioButton_Tab3" : Settings.DrawNVM_MomentPositiveBottomFiberTension = GetRadioButton04().Checked
            End Select
        End With

        ' This render runs only for user changes, because a load exits at the guard above first.
        Call ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
    End Sub

    ''' <summary>
    ''' This restore handler passes tab 4 and repaints, so the restored colours show in the main
    ''' picture.
    ''' </summary>
    Private Overloads Sub RestoreColorDefaults(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetButton03.Click
        ' Tab number 4 matches the colour group in ApplySettingsToControls.
        Call RestoreDefaultSettings(4)
        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
        Call SetStatusBarItems()
    End Sub
    ''' <summary>
    ''' This handler is wired to 20 picture boxes and matches 20 names below. Any box whose name has
    ''' no case still opens the dialog and changes colour, but nothing is stored for it.
    ''' </summary>
    Private Sub PickColorClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetPicture6.Click, GetPicture10.Click, GetPicture11.Click, GetPictureBox09.Click, GetPicture2.Click, GetPicture3.Click, GetPicture4.Click, GetPictureBox08.Click, GetPictureBox05.Click, GetPictureBox06.Click, GetPictureBox07.Click, DiagramPictureBox.Click, TitlePictureBox.Click, OutputChartBox.Click, OutputPictureBox.Click, ExportPictureBox.Click, ScalePictureBox.Click, ResultPictureBox.Click, AboutPictureBox.Click, NotePictureBox.Click
        Dim cd As ColorDialog
        With CType(sender, PictureBox)
            cd = New ColorDialog()
            ' The dialog opens on the colour already shown in the box.
            cd.Color = .BackColor
            ' ShowDialog is modal, so the code below runs only after the user closes the dialog.
            If cd.ShowDialog() = DialogResult.OK Then
                .BackColor = cd.Color
            End If
            ' The dialog is created for each click and disposed here once its colour has been
            ' read.
            cd.Dispose()
            ' The setting is written even when the dialog is cancelled. In that case BackColor is
            ' unchanged and the setting keeps its value.
            Select Case .Name
                ' Each case stores the box's current BackColor, which is the colour just picked
                ' or, after a cancel, the colour it already had.
                Case "ColorAxesPictureBox_Tab4" : Settings.ColorsGeneral_Axes = .BackColor
                Case "ColorBackgroundPictureBox_Tab4" : Settings.ColorsGeneral_Background = .BackColor
                Case "ColorGridPictureBox_Tab4" : Settings.ColorsGeneral_Grid = .BackColor
                Case "ColorNodesPictureBox_Tab4" : Settings.ColorsModel_Nodes = .BackColor
                Case "ColorElementsPictureBox_Tab4" : Settings.ColorsModel_Elements = .BackColor
                Case "ColorNodalLoadsPictureBox_Tab4" : Settings.ColorsModel_NodalLoads = .BackColor
                Case "ColorElementalLoadsPictureBox_Tab4" : Settings.ColorsModel_ElementalLoads = .BackColor
                Case "ColorAccelerationPictureBox_Tab4" : Settings.ColorsModel_Acceleration = .BackColor
                Case "ColorBendingMomentPictureBox_Tab4" : Settings.ColorsNVM_BendingMoment = .BackColor
                Case "ColorShearForcesPictureBox_Tab4" : Settings.ColorsNVM_ShearForce = .BackColor
                Case "ColorAxialForcesPictureBox_Tab4" : Settings.ColorsNVM_AxialForce = .BackColor
                Case "ColorDeformedModelPictureBox_Tab4" : Settings.ColorsD_DeformedModel = .BackColor
                Case "ColorActiveNodePictureBox_Tab4" : Settings.ColorsGUI_ActiveNode = .BackColor
                Case "ColorActiveElementPictureBox_Tab4" : Settings.ColorsGUI_ActiveElement = .BackColor
                Case "ColorSnapRectanglePictureBox_Tab4" : Settings.ColorsGUI_SnapRectangle = .BackColor
                Case "ColorZoomWindowPictureBox_Tab4" : Settings.ColorsGUI_ZoomWindow = .BackColor
                Case "ColorCursorValuesPictureBox_Tab4" : Settings.ColorsGUI_CursorValues = .BackColor
                Case "ColorSupportReactionsPictureBox_Tab4" : Settings.ColorsF_SupportReactions = .BackColor
                Case "ColorElementEndForcesPictureBox_Tab4" : Settings.ColorsF_ElementEndForces = .BackColor
                Case "ColorEquilibriumCalculationsPictureBox_Tab4" : Settings.ColorsF_EquilibriumCalculations = .BackColor
            End Select
            ' The picture is re-rendered after every click, including a cancelled one.
            Call ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
        End With
    End Sub

#End Region

End Class
