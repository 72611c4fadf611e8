' Keeps the option tabs of the main form in step with My.Settings and redraws the model picture
' after each change. Each group of numeric spinners shares three handlers. Enter is swallowed and
' replaced by a key sequence. A spinner left blank is refilled with its minimum. A value change is
' routed by control name to one setting. Reset buttons restore a settings group by index, radio
' pairs store a Boolean setting, and DoNotUpdateSettingsFromControls is the shared flag that stops
' handlers writing settings. The rest clears the model, opens help topics and shows the results
' dialog.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports ZalroVio.ModelAndAnalysis
Imports ZalroVio.TextDecorators
Imports System.Resources

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Options Tab"
#Region "'NodalValuesVectorMaximumMagnitude' from 'numColorsNVM_FillTransparencyAxialForce' 'numColorsNVM_FillTransparencyShearForce and 'numColorsNVM_FillTransparencyBendingMoment'"
    ''' <summary>
    ''' Serves the three fill-transparency spinners. Setting SuppressKeyPress keeps the Enter key
    ''' from reaching the spinner, and SendKeys then posts the key sequence from the string table to
    ''' the active window, so Enter acts as that sequence instead.
    ''' </summary>
    Private Sub ColorsNumericKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GetNumericUpDown01.KeyDown, GetNumericUpDown02.KeyDown, GetNumericUpDown03.KeyDown
        Dim numeric As NumericUpDown = sender
        If e.KeyCode = Keys.Return Then
            e.SuppressKeyPress = True
            SendKeys.Send(StringTable.hu(-1870180840))
        End If
    End Sub
    ''' <summary>
    ''' Runs when focus leaves a spinner.
    ''' </summary>
    Private Sub ColorsNumericLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetNumericUpDown01.Leave, GetNumericUpDown02.Leave, GetNumericUpDown03.Leave
        Dim numeric As NumericUpDown = sender
        ' Blank text is no number the spinner can parse, so both Text and Value are reset to
        ' Minimum. Text is given the Decimal minimum through an implicit conversion to String. If
        ' Value differs from Minimum, ValueChanged fires and the setting is written by the handler
        ' below; if it already equals Minimum, no event fires.
        If numeric.Text = String.Empty Then
            numeric.Text = numeric.Minimum
            numeric.Value = numeric.Minimum
        End If
    End Sub
    Private Sub ColorsNumericValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetNumericUpDown01.ValueChanged, GetNumericUpDown02.ValueChanged, GetNumericUpDown03.ValueChanged
        Dim numeric As NumericUpDown = sender
        ' While the flag is set, the handler returns before touching settings or redrawing. A
        ' control changed by code at that time writes nothing back and causes no redraw.
        If DoNotUpdateSettingsFromControls Then Exit Sub
        ' The target setting is chosen by matching the sender's Name against names from the string
        ' table. A spinner whose name matches no case changes no setting but still triggers the
        ' redraw.
        Select Case numeric.Name
            Case StringTable.hu(-1870184611)
                My.Settings.ColorsNVM_FillTransparencyAxialForce = numeric.Value
            Case StringTable.hu(-1870184455)
                My.Settings.ColorsNVM_FillTransparencyShearForce = numeric.Value
            Case StringTable.hu(-1870184944)
                My.Settings.ColorsNVM_FillTransparencyBendingMoment = numeric.Value
        End Select
        ' Redraws with the current view and export settings, so the new transparency shows at
        ' once.
        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
    End Sub
#End Region

    Private Sub ResetColorsToDefaults(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetButton12.Click
        ' Group 4 is restored first, then the assignments below overwrite those keys with fixed
        ' values. For example, FromArgb(30, 30, 30) gives an opaque dark grey with alpha 255, and
        ' all three fill transparencies become 80.
        RestoreDefaultSettings(4)
        My.Settings.ColorsGeneral_Axes = Color.Yellow
        My.Settings.ColorsGeneral_Background = Color.FromArgb(30, 30, 30)
        My.Settings.ColorsGeneral_Grid = Color.FromArgb(90, 90, 90)
        My.Settings.ColorsModel_Nodes = Color.FromArgb(255, 255, 128)
        My.Settings.ColorsModel_Elements = Color.White
        My.Settings.ColorsModel_NodalLoads = Color.FromArgb(0, 255, 64)
        My.Settings.ColorsModel_ElementalLoads = Color.FromArgb(0, 215, 0)
        My.Settings.ColorsModel_Acceleration = Color.Coral
        My.Settings.ColorsNVM_BendingMoment = Color.FromArgb(255, 50, 50)
        My.Settings.ColorsNVM_ShearForce = Color.DeepSkyBlue
        My.Settings.ColorsNVM_AxialForce = Color.FromArgb(0, 215, 0)
        My.Settings.ColorsD_DeformedModel = Color.Cyan
        My.Settings.ColorsGUI_ActiveNode = Color.Red
        My.Settings.ColorsGUI_ActiveElement = Color.Red
        My.Settings.ColorsGUI_SnapRectangle = Color.OrangeRed
        My.Settings.ColorsGUI_ZoomWindow = Color.Silver
        My.Settings.ColorsGUI_CursorValues = Color.White
        My.Settings.ColorsF_SupportReactions = Color.DarkOrange
        My.Settings.ColorsF_ElementEndForces = Color.Red
        My.Settings.ColorsF_EquilibriumCalculations = Color.White
        My.Settings.ColorsNVM_FillTransparencyAxialForce = 80
        My.Settings.ColorsNVM_FillTransparencyShearForce = 80
        My.Settings.ColorsNVM_FillTransparencyBendingMoment = 80
        ' The controls are filled only after every setting is written, so they show the final
        ' values. The redraw comes last so the picture uses them too.
        ApplySettingsToControls(4)
        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
    End Sub
#End Region

#Region "Precision Tab"
    Private Sub ResetDecimalsDefaults(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetButton15.Click
        ' Restores group 5 for decimal places, redraws, then refreshes the status bar items from
        ' the current settings.
        RestoreDefaultSettings(5)
        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
        SetStatusBarItems()
    End Sub

#Region "'Decimals_Coordinate','Decimals_Length','Decimals_Displacement','Decimals_Rotation','Decimals_Force','Decimals_Moment' from 'numPrecision_Coordinate','numPrecision_Length','numPrecision_Displacement','numPrecision_Rotation','numPrecision_Force','numPrecision_Moment'"
    ''' <summary>
    ''' Same Enter handling as the transparency spinners, applied to the six precision spinners.
    ''' </summary>
    Private Sub DecimalsNumericKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GetNumeric21.KeyDown, GetNumeric22.KeyDown, GetNumeric23.KeyDown, GetNumeric24.KeyDown, GetNumeric25.KeyDown, GetNumeric26.KeyDown
        Dim numeric As NumericUpDown = sender
        If e.KeyCode = Keys.Return Then
            e.SuppressKeyPress = True
            SendKeys.Send(StringTable.hu(-1870180840))
        End If
    End Sub
    ''' <summary>
    ''' Refills a blank precision spinner with its minimum, exactly as the transparency spinners do.
    ''' </summary>
    Private Sub DecimalsNumericLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetNumeric21.Leave, GetNumeric22.Leave, GetNumeric23.Leave, GetNumeric24.Leave, GetNumeric25.Leave, GetNumeric26.Leave
        Dim numeric As NumericUpDown = sender
        If numeric.Text = String.Empty Then
            numeric.Text = numeric.Minimum
            numeric.Value = numeric.Minimum
        End If
    End Sub
    ''' <summary>
    ''' Routes each of the six precision spinners to its Decimals_ setting by name. The guard flag
    ''' and the closing redraw work as in the transparency handler.
    ''' </summary>
    Private Sub DecimalsNumericValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetNumeric21.ValueChanged, GetNumeric22.ValueChanged, GetNumeric23.ValueChanged, GetNumeric24.ValueChanged, GetNumeric25.ValueChanged, GetNumeric26.ValueChanged
        Dim numeric As NumericUpDown = sender
        If DoNotUpdateSettingsFromControls Then Exit Sub
        Select Case numeric.Name
            Case StringTable.hu(-1870185219)
                My.Settings.Decimals_Coordinate = numeric.Value
            Case StringTable.hu(-1870184655)
                My.Settings.Decimals_Length = numeric.Value
            Case StringTable.hu(-1870185426)
                My.Settings.Decimals_Displacement = numeric.Value
            Case StringTable.hu(-1870184965)
                My.Settings.Decimals_Rotation = numeric.Value
            Case StringTable.hu(-1870185396)
                My.Settings.Decimals_Force = numeric.Value
            Case StringTable.hu(-1870185148)
                My.Settings.Decimals_Moment = numeric.Value
        End Select
        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
    End Sub
#End Region

    ''' <summary>
    ''' Restores group 6, then redraws and refreshes the status bar in that order.
    ''' </summary>
    Private Sub ResetFontSizesDefaults(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetButton47.Click
        RestoreDefaultSettings(6)
        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
        SetStatusBarItems()
    End Sub

#End Region

#Region "Fonts Tab"
#Region "'FontSize_PictureTitle','FontSize_Axes','FontSize_Nodes','FontSize_Elements','FontSize_NodalLoads','FontSize_ElementalLoads','FontSize_Acceleration','FontSize_NVMNodalValues','FontSize_NVMIntermediateValues','FontSize_NVMDFCursorPositions','FontSize_NVMDFCursorValues','FontSize_FSupportReactions','FontSize_FElementEndForces' from 'numFonts_PictureTitle','numFonts_Axes','numFonts_Nodes','numFonts_Elements','numFonts_NodalLoads','numFonts_ElementalLoads','numFonts_Acceleration','numFonts_NVMNodalValues','numFonts_NVMIntermediateValues','numFonts_NVMDFCursorValues','numFonts_FSupportReactions','numFonts_FElementEndForces'"
    ''' <summary>
    ''' Fourteen spinners share this Enter handling: the font spinners plus LoadUpDown,
    ''' LengthUpDown, SupportUpDown and WidthUpDown.
    ''' </summary>
    Private Sub FontSizeNumericKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GetNumeric32.KeyDown, GetNumeric31.KeyDown, GetNumeric37.KeyDown, GetNumeric40.KeyDown, GetNumeric46.KeyDown, GetNumeric43.KeyDown, GetNumeric41.KeyDown, GetNumeric34.KeyDown, GetNumeric59.KeyDown, LoadUpDown.KeyDown, GetNumeric61.KeyDown, LengthUpDown.KeyDown, SupportUpDown.KeyDown, WidthUpDown.KeyDown
        Dim numeric As NumericUpDown = sender
        If e.KeyCode = Keys.Return Then
            e.SuppressKeyPress = True
            SendKeys.Send(StringTable.hu(-1870180840))
        End If
    End Sub
    Private Sub FontSizeNumericLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetNumeric32.Leave, GetNumeric31.Leave, GetNumeric37.Leave, GetNumeric40.Leave, GetNumeric46.Leave, GetNumeric43.Leave, GetNumeric41.Leave, GetNumeric34.Leave, GetNumeric59.Leave, LoadUpDown.Leave, GetNumeric61.Leave, LengthUpDown.Leave, SupportUpDown.Leave, WidthUpDown.Leave
        Dim numeric As NumericUpDown = sender
        If numeric.Text = String.Empty Then
            numeric.Text = numeric.Minimum
            numeric.Value = numeric.Minimum
        End If
    End Sub
    ''' <summary>
    ''' The same fourteen spinners feed this handler, and the Select Case holds fourteen names, one
    ''' for each FontSize_ setting. A sender whose name matches none of them leaves settings
    ''' unchanged but is still followed by a redraw.
    ''' </summary>
    Private Sub FontSizeNumericValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetNumeric32.ValueChanged, GetNumeric31.ValueChanged, GetNumeric37.ValueChanged, GetNumeric40.ValueChanged, GetNumeric46.ValueChanged, GetNumeric43.ValueChanged, GetNumeric41.ValueChanged, GetNumeric34.ValueChanged, GetNumeric59.ValueChanged, LoadUpDown.ValueChanged, GetNumeric61.ValueChanged, LengthUpDown.ValueChanged, SupportUpDown.ValueChanged, WidthUpDown.ValueChanged
        Dim numeric As NumericUpDown = sender
        If DoNotUpdateSettingsFromControls Then Exit Sub
        Select Case numeric.Name
            Case StringTable.hu(-1870186371)
                My.Settings.FontSize_PictureTitle = numeric.Value
            Case StringTable.hu(-1870186396)
                My.Settings.FontSize_Axes = numeric.Value
            Case StringTable.hu(-1870186454)
                My.Settings.FontSize_Nodes = numeric.Value
            Case StringTable.hu(-1870186046)
                My.Settings.FontSize_Elements = numeric.Value
            Case StringTable.hu(-1870186073)
                My.Settings.FontSize_NodalLoads = numeric.Value
            Case StringTable.hu(-1870185992)
                My.Settings.FontSize_ElementalLoads = numeric.Value
            Case StringTable.hu(-1870186009)
                My.Settings.FontSize_Acceleration = numeric.Value
            Case StringTable.hu(-1870186475)
                My.Settings.FontSize_NVMNodalValues = numeric.Value
            Case StringTable.hu(-1870186054)
                My.Settings.FontSize_NVMIntermediateValues = numeric.Value
            Case StringTable.hu(-1870186795)
                My.Settings.FontSize_NVMDFCursorPositions = numeric.Value
            Case StringTable.hu(-1870186236)
                My.Settings.FontSize_NVMDFCursorValues = numeric.Value
            Case StringTable.hu(-1870186152)
                My.Settings.FontSize_FSupportReactions = numeric.Value
            Case StringTable.hu(-1870186754)
                My.Settings.FontSize_FElementEndForces = numeric.Value
            Case StringTable.hu(-1870186208)
                My.Settings.FontSize_FEquilibriumCalculations = numeric.Value
        End Select
        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
    End Sub
#End Region

    ''' <summary>
    ''' Restores group 7 and refreshes the picture and status bar.
    ''' </summary>
    Private Sub ResetResultsDefaults(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetButton49.Click
        RestoreDefaultSettings(7)
        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
        ' The results defaults are restored before the redraw so they take effect at once.
        SetStatusBarItems()
    End Sub
#End Region

#Region "Results Tab"

    ''' <summary>
    ''' The stored value comes only from GetRadio56, whatever button raised the event. So the
    ''' setting is True exactly when that button is checked. If the two buttons form one group,
    ''' switching fires CheckedChanged on both. Picking GetRadio57 then stores False twice, and the
    ''' picture redraws twice.
    ''' </summary>
    Private Sub ElementLocalForcesDiagramChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetRadio56.CheckedChanged, GetRadio57.CheckedChanged
        If DoNotUpdateSettingsFromControls Then Exit Sub
        My.Settings.Results_ElementLocalForcesAsDiagrams = GetRadio56().Checked
        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the diagram pair. The setting is True exactly when GetRadio52 is
    ''' checked, and a redraw follows each event.
    ''' </summary>
    Private Sub AnalysisReportColorsChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetRadio52.CheckedChanged, GetRadio53.CheckedChanged
        If DoNotUpdateSettingsFromControls Then Exit Sub
        My.Settings.Results_AnalysisReportUseColors = GetRadio52().Checked
        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
    End Sub
#End Region

    ''' <summary>
    ''' Clears the model and drops any shown notification before the redraw. ExportSettings is set
    ''' to modelling mode before RenderPicture, so the empty model is drawn in that mode. The new
    ''' notification is shown only after the picture is updated, with Information kind and the value
    ''' 8 passed to ShowNotification.
    ''' </summary>
    Private Sub NewModelAndAnalysis(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ModelAndAnalysis.Model.ClearModel()
        StatusNotifier.HideNotification()
        AppState.ExportSettings = AppState.ExportOptions.asModellingMode
        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
        StatusNotifier.ShowNotification(GetLabel1(), StringTable.hu(-1870147530), StatusNotifier.NotificationKind.Information, 8)
    End Sub

    ''' <summary>
    ''' Shown is raised once, after the form is first displayed, and the picture box becomes visible
    ''' only then.
    ''' </summary>
    Private Sub ShowHiddenWindow(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        GetPictureBox1().Visible = True
    End Sub

    ''' <summary>
    ''' Each help button opens the help file named in My.Settings.App_HelpFile at one topic, with
    ''' the topic name taken from the string table. HelpNavigator.Topic makes ShowHelp jump straight
    ''' to that topic, with this form as parent.
    ''' </summary>
    Private Sub ShowHelpTopic1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetButton9.Click
        Help.ShowHelp(Me, My.Settings.App_HelpFile, HelpNavigator.Topic, StringTable.hu(-1870147113))
    End Sub
    Private Sub ShowHelpTopic2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetButton11.Click
        Help.ShowHelp(Me, My.Settings.App_HelpFile, HelpNavigator.Topic, StringTable.hu(-1870147092))
    End Sub
    Private Sub ShowHelpTopic3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetButton02.Click
        Help.ShowHelp(Me, My.Settings.App_HelpFile, HelpNavigator.Topic, StringTable.hu(-1870147197))
    End Sub
    Private Sub ShowHelpTopic4(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetButton13.Click
        Help.ShowHelp(Me, My.Settings.App_HelpFile, HelpNavigator.Topic, StringTable.hu(-1870147165))
    End Sub
    Private Sub ShowHelpTopic5(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetButton16.Click
        Help.ShowHelp(Me, My.Settings.App_HelpFile, HelpNavigator.Topic, StringTable.hu(-1870147143))
    End Sub
    ''' <summary>
    ''' ApplyButton also opens a help topic rather than applying anything itself.
    ''' </summary>
    Private Sub ShowHelpTopic6(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        Help.ShowHelp(Me, My.Settings.App_HelpFile, HelpNavigator.Topic, StringTable.hu(-1870147248))
    End Sub
    Private Sub ShowHelpTopic7(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetButton50.Click
        Help.ShowHelp(Me, My.Settings.App_HelpFile, HelpNavigator.Topic, StringTable.hu(-1870147212))
    End Sub

    ''' <summary>
    ''' The toolbar button and the menu item share this handler. ShowDialog is modal, so the main
    ''' form waits until the results form is closed. The My.Forms default instance is the one shown
    ''' each time.
    ''' </summary>
    Private Sub ShowResults(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetToolButton4.Click, GetMenuItem10.Click
        My.Forms.FrmResults.ShowDialog()
    End Sub

    Private Sub DoNothing(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Delegate Sub SplashCloser()

End Class
