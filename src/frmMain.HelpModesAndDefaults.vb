' Wires menu and toolbar events on the main form to model actions, display modes and help, and
' restores grouped user settings to their defaults. Most view handlers follow one pattern: they
' set AppState.ExportSettings (or DisplaySettings) to a mode, then call
' ModelRenderer.RenderPicture with the picture box, AppState.View and that mode, so the mode must
' be set before the redraw. The analysis and randomising routines change ModelAndAnalysis.Model in
' place, validate it and then redraw. RestoreDefaultSettings reads each setting's declared default
' by a name fetched from StringTable, writes it into My.Settings and then asks
' ApplySettingsToControls to refresh the matching tab of controls.
Imports System.IO
Imports System.Reflection
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Perturbs the current model in place: every node gets a small coordinate shift, random nodal
    ''' loads, spring stiffnesses and constraint flags, and every element gets random end loads and
    ''' hinge flags. NodalLoad, Spring and Constraint are indexed by the same counter as Node, so
    ''' each must hold at least GetNodeCount entries, and ElementalLoad and Element must hold at
    ''' least NumELEMENTS. With zero nodes or elements the matching loop body never runs.
    ''' </summary>
    Private Sub RunRandomizedTestModel(ByVal a As Object, ByVal b As EventArgs)
        Dim i, ag As Integer
        ' The counter is 1-based while the collections are read at i - 1, so they are zero-based;
        ' with 3 nodes the indices touched are 0, 1 and 2.
        For i = 1 To ModelAndAnalysis.Model.GetNodeCount()
            ' The draw is divided by 10 before being added, so a draw of 0.5 moves the node by
            ' 0.05 in X; Y below is shifted the same way by an independent draw.
            ModelAndAnalysis.Model.Node(i - 1).X = ModelAndAnalysis.Model.Node(i - 1).X + NumberFormatter.RandomNumber(-1, 1, True) / 10
            ModelAndAnalysis.Model.Node(i - 1).Y = ModelAndAnalysis.Model.Node(i - 1).Y + NumberFormatter.RandomNumber(-1, 1, True) / 10
            ' Loads and stiffnesses replace any existing values rather than adding to them.
            ModelAndAnalysis.Model.NodalLoad(i - 1).FX = NumberFormatter.RandomNumber(-50, 50, True)
            ModelAndAnalysis.Model.NodalLoad(i - 1).FY = NumberFormatter.RandomNumber(-50, 50, True)
            ModelAndAnalysis.Model.NodalLoad(i - 1).MZ = NumberFormatter.RandomNumber(-50, 50, True)
            ModelAndAnalysis.Model.Spring(i - 1).DXStif = NumberFormatter.RandomNumber(0, 100000, True)
            ModelAndAnalysis.Model.Spring(i - 1).DYStif = NumberFormatter.RandomNumber(0, 100000, True)
            ModelAndAnalysis.Model.Spring(i - 1).RZStif = NumberFormatter.RandomNumber(0, 100000, True)
            ' CInt rounds the draw to a whole number using banker's rounding, and only a result of
            ' 1 sets the flag. For example, 1.4 gives 1 and constrains DX, while 1.6 gives 2 and
            ' frees it. Each degree of freedom gets its own draw, so the three flags are
            ' independent.
            ag = CInt(NumberFormatter.RandomNumber(1, 4, True))
            If ag = 1 Then
                ModelAndAnalysis.Model.Constraint(i - 1).DXCon = True
            Else
                ModelAndAnalysis.Model.Constraint(i - 1).DXCon = False
            End If
            ag = CInt(NumberFormatter.RandomNumber(1, 4, True))
            If ag = 1 Then
                ModelAndAnalysis.Model.Constraint(i - 1).DYCon = True
            Else
                ModelAndAnalysis.Model.Constraint(i - 1).DYCon = False
            End If
            ag = CInt(NumberFormatter.RandomNumber(1, 4, True))
            If ag = 1 Then
                ModelAndAnalysis.Model.Constraint(i - 1).RZCon = True
            Else
                ModelAndAnalysis.Model.Constraint(i - 1).RZCon = False
            End If
        Next
        For i = 1 To ModelAndAnalysis.Model.NumELEMENTS
            ModelAndAnalysis.Model.ElementalLoad(i - 1).fXi = NumberFormatter.RandomNumber(-20, 20, True)
            ModelAndAnalysis.Model.ElementalLoad(i - 1).fXj = NumberFormatter.RandomNumber(-20, 20, True)
            ModelAndAnalysis.Model.ElementalLoad(i - 1).fYi = NumberFormatter.RandomNumber(-20, 20, True)
            ModelAndAnalysis.Model.ElementalLoad(i - 1).fYj = NumberFormatter.RandomNumber(-20, 20, True)
            ' Hinges draw from 1 to 5 instead of 1 to 4. Again only a rounded result of 1 sets the
            ' hinge, and each end is drawn separately.
            ag = CInt(NumberFormatter.RandomNumber(1, 5, True))
            If ag = 1 Then
                ModelAndAnalysis.Model.Element(i - 1).HingeI = True
            Else
                ModelAndAnalysis.Model.Element(i - 1).HingeI = False
            End If
            ag = CInt(NumberFormatter.RandomNumber(1, 5, True))
            If ag = 1 Then
                ModelAndAnalysis.Model.Element(i - 1).HingeJ = True
            Else
                ModelAndAnalysis.Model.Element(i - 1).HingeJ = False
            End If
        Next
        ' Validation runs after every value has been changed and before any drawing, so the
        ' renderer works on the validated model.
        ModelAndAnalysis.Model.ValidateModel()
        ' The transition is animated first, and RenderPicture then draws the final picture with
        ' the current ExportSettings.
        ModelRenderer.AnimateTransition(GetPictureBox1, AppState.View, False, True, AppState.ExportSettings)
        ModelRenderer.RenderPicture(GetPictureBox1, AppState.View, AppState.ExportSettings)
    End Sub
    ''' <summary>
    ''' Wired to MenuItem05; the title is refreshed only after the export call returns.
    ''' </summary>
    Private Sub SaveFileAsClick(ByVal a As Object, ByVal b As EventArgs) Handles MenuItem05.Click
        BeamModelIO.ExportModelFile(String.Empty)
        ' Reset the main window title
        SetMainFormText()
    End Sub
    Private Sub ShowAboutDialog(ByVal a As Object, ByVal b As EventArgs) Handles MenuItem24.Click
        ' My.Forms supplies the default instance of frmAbout, and Show opens it modeless, so the
        ' main form stays usable while it is open.
        My.Forms.frmAbout.Show()
    End Sub
    Private Sub ShowHelpTopics(ByVal a As Object, ByVal b As EventArgs) Handles FileMenuItem.Click
        ' Opens the file named by the App_HelpFile setting at its table of contents, with this
        ' form as parent; the handler is wired to FileMenuItem.
        System.Windows.Forms.Help.ShowHelp(Me, My.Settings.App_HelpFile, System.Windows.Forms.HelpNavigator.TableOfContents, Nothing)
    End Sub
    Private Sub ShowImportDxf(ByVal a As Object, ByVal b As EventArgs) Handles GetMenuItem3.Click
        ' Select mode is set before the guard, so it stays in force even when the import is
        ' refused below.
        AppState.ExportSettings = AppState.ExportOptions.dSelect
        ' The imported elements take material 1 and section 1, so both must exist.
        If ModelAndAnalysis.Model.NumMATERIALS < 1 OrElse ModelAndAnalysis.Model.NumSECTIONS < 1 Then
            ' Example: a model with two materials and no sections fails the OrElse test, shows
            ' this warning and leaves without opening the dialog.
            StatusNotifier.ShowNotification(GetLabel1(), "Imported elements take material 1 and section 1: create a material and a section first.", StatusNotifier.NotificationKind.Warning, 4)
            Exit Sub
        End If
        ' ShowDialog is modal, so this handler does not return until the import dialog is closed.
        My.Forms.FrmImportDXF.ShowDialog()
    End Sub
    ''' <summary>
    ''' Deactivate is raised when the form loses activation to another window, and that is when the
    ''' hover flag is cleared.
    ''' </summary>
    Private Sub HandleFormDeactivate(ByVal a As Object, ByVal b As EventArgs) Handles Me.Deactivate
        ' Needed to reset the _canvasHovered flag
        _canvasHovered = False
    End Sub
    Private Sub HandleEmptyClick(ByVal a As Object, ByVal b As EventArgs)
    End Sub
    ''' <summary>
    ''' Changes DisplaySettings rather than ExportSettings and does not redraw, so only the picture
    ''' box cursor changes visibly here.
    ''' </summary>
    Private Sub SetCrossCursorMode(ByVal a As Object, ByVal b As EventArgs) Handles GetMenuItem7.Click
        AppState.DisplaySettings = AppState.DisplayOptions.[Default]
        GetPictureBox1.Cursor = System.Windows.Forms.Cursors.Cross
    End Sub
    Private Sub HandleNoOpAction(ByVal a As Object, ByVal b As EventArgs)
        ' Do nothing
    End Sub
    Private Sub HandleNoOpAction2(ByVal a As Object, ByVal b As EventArgs)
        ' Do nothing
    End Sub
    ''' <summary>
    ''' The menu item and the toolbar button both route here, so they behave identically; nothing is
    ''' solved here, only the drawing mode changes before the redraw.
    ''' </summary>
    Private Sub ShowDeformedShape(ByVal a As Object, ByVal b As EventArgs) Handles MenuItem21.Click, ToolButton19.Click
        ' Show the deformed shape
        AppState.ExportSettings = AppState.ExportOptions.dDrawNetwork
        ' Update the drawing
        ModelRenderer.RenderPicture(GetPictureBox1, AppState.View, AppState.ExportSettings)
    End Sub
    Private Sub OpenOnlineResource(ByVal a As Object, ByVal b As EventArgs) Handles ContactMenuItem.Click
        ' The launch target is fetched from StringTable at run time under this numeric key and
        ' passed to Process.Start as a single string; any exception from the lookup or launch is
        ' not caught in this method.
        System.Diagnostics.Process.Start(StringTable.GetString(-1870179080))
    End Sub
    ''' <summary>
    ''' Takes the folder that holds the running assembly, joins it with a suffix from StringTable,
    ''' and passes the result as the argument to a program whose name also comes from StringTable.
    ''' Any exception from the path lookup, string lookup or launch is caught and discarded, so a
    ''' failure shows nothing to the user.
    ''' </summary>
    Private Sub OpenInstallFolder(ByVal a As Object, ByVal b As EventArgs)
        Try
            ' Location is a local file path, so this directory is a plain folder path.
            Dim filePath As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location)
            System.Diagnostics.Process.Start(StringTable.GetString(-1870144932), filePath & StringTable.GetString(-1870144919))
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ShowSupportReactions(ByVal a As Object, ByVal b As EventArgs) Handles GetMenuItem12.Click, ToolButton21.Click
        ' Uses the same mode-then-redraw pattern as ShowDeformedShape and is wired to both a menu
        ' item and a toolbar button.
        AppState.ExportSettings = AppState.ExportOptions.dModeFive
        ' Execute REDRAW
        ModelRenderer.RenderPicture(GetPictureBox1, AppState.View, AppState.ExportSettings)
    End Sub
    ''' <summary>
    ''' Order matters: the model is validated, then solved, then the view returns to select mode and
    ''' is redrawn, so the drawing reflects the solved model. Here ValidateModel takes the argument
    ''' 2, and its result is converted with CInt and kept in complete.
    ''' </summary>
    Private Sub RunAnalysisAndReset(ByVal a As Object, ByVal b As EventArgs)
        ' Perform the static analysis.
        Dim complete As Integer
        complete = CInt(ModelAndAnalysis.Model.ValidateModel(2))
        ' Solve the model
        ModelAndAnalysis.Model.Solve()
        ' Switch the focus back to selecting mode.
        AppState.ExportSettings = AppState.ExportOptions.dSelect
        ' re-draw
        ModelRenderer.RenderPicture(GetPictureBox1, AppState.View, AppState.ExportSettings)
    End Sub
    ''' <summary>
    ''' The flag is flipped first so that RefreshPanelToggleIcon reads the new state; calling it
    ''' before the flip would show the old state.
    ''' </summary>
    Private Sub ToggleSecondPanel(ByVal a As Object, ByVal b As EventArgs) Handles MenuItem22.Click, GetButton6.Click
        ' Hides the bottom window (or shows it)
        GetSplitContainer1.Panel2Collapsed = Not GetSplitContainer1.Panel2Collapsed
        RefreshPanelToggleIcon()
    End Sub
    ''' <summary>
    ''' Keeps the button image and the menu check mark in step with Panel2Collapsed: image 0 and
    ''' unchecked when collapsed, image 1 and checked when shown, so MenuImages must hold at least
    ''' two images. It only reads the split container, so it can be called whenever that state
    ''' changes.
    ''' </summary>
    Private Sub RefreshPanelToggleIcon()
        If GetSplitContainer1.Panel2Collapsed Then
            ' Hides the bottom window
            GetButton6.Image = MenuImages.Images(0)
            MenuItem22.Checked = False
        Else
            ' Shows the bottom window
            GetButton6.Image = MenuImages.Images(1)
            MenuItem22.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' TabID selects which group is reset: 0 runs every block from 1 to 7 in order, 1 to 7 run just
    ''' that block, and any other value changes nothing. Each block looks up a setting by a name
    ''' from StringTable, converts its declared DefaultValue to the setting's type and assigns it,
    ''' then calls ApplySettingsToControls with the same number so that tab's controls show the new
    ''' values. For example, TabID 3 resets only the ten NVM settings and calls
    ''' ApplySettingsToControls(3), while TabID 0 calls it seven times. Values change in memory
    ''' only; this method does not call My.Settings.Save.
    ''' </summary>
    Public Sub RestoreDefaultSettings(ByVal TabID As Integer)
        ' Restore current settings to default. All settings if 0, specific settings if specified
        ' Drawing/ General tab
        If TabID = 1 OrElse TabID = 0 Then
            ' The conversion must match each property's type: CBool for the switches here, and
            ' CStr for the grid and snap sizes, which are held as strings.
            My.Settings.DrawGeneral_ShowAxes = CBool(My.Settings.Properties(StringTable.GetString(-1870144903)).DefaultValue)
            My.Settings.DrawGeneral_ShowGrid = CBool(My.Settings.Properties(StringTable.GetString(-1870144994)).DefaultValue)
            My.Settings.DrawGeneral_GridSize = CStr(My.Settings.Properties(StringTable.GetString(-1870144973)).DefaultValue)
            My.Settings.DrawGeneral_SnapModeOption = CBool(My.Settings.Properties(StringTable.GetString(-1870144568)).DefaultValue)
            My.Settings.DrawGeneral_SnapToNodeOption = CBool(My.Settings.Properties(StringTable.GetString(-1870144521)).DefaultValue)
            My.Settings.DrawGeneral_SnapSize = CStr(My.Settings.Properties(StringTable.GetString(-1870144620)).DefaultValue)
            ApplySettingsToControls(1)
        End If
        If TabID = 2 OrElse TabID = 0 Then
            My.Settings.DrawModel_NodShowNodes = CBool(My.Settings.Properties(StringTable.GetString(-1870144599)).DefaultValue)
            My.Settings.DrawModel_NodShowNum = CBool(My.Settings.Properties(StringTable.GetString(-1870144692)).DefaultValue)
            My.Settings.DrawModel_NodShowConstraints = CBool(My.Settings.Properties(StringTable.GetString(-1870144671)).DefaultValue)
            My.Settings.DrawModel_NodShowCoords = CBool(My.Settings.Properties(StringTable.GetString(-1870144754)).DefaultValue)
            My.Settings.DrawModel_NodShowSprings = CBool(My.Settings.Properties(StringTable.GetString(-1870144736)).DefaultValue)
            My.Settings.DrawModel_NodShowSpringValues = CBool(My.Settings.Properties(StringTable.GetString(-1870145343)).DefaultValue)
            My.Settings.DrawModel_EleShowLines = CBool(My.Settings.Properties(StringTable.GetString(-1870145299)).DefaultValue)
            My.Settings.DrawModel_EleShowNum = CBool(My.Settings.Properties(StringTable.GetString(-1870145408)).DefaultValue)
            My.Settings.DrawModel_EleShowHinges = CBool(My.Settings.Properties(StringTable.GetString(-1870145371)).DefaultValue)
            My.Settings.DrawModel_EleShowOrientation = CBool(My.Settings.Properties(StringTable.GetString(-1870145465)).DefaultValue)
            My.Settings.DrawModel_EleShowMaterials = CBool(My.Settings.Properties(StringTable.GetString(-1870145436)).DefaultValue)
            My.Settings.DrawModel_EleShowSections = CBool(My.Settings.Properties(StringTable.GetString(-1870145533)).DefaultValue)
            My.Settings.DrawModel_EleShowLengths = CBool(My.Settings.Properties(StringTable.GetString(-1870145501)).DefaultValue)
            My.Settings.DrawModel_LoadsShowNodal = CBool(My.Settings.Properties(StringTable.GetString(-1870145084)).DefaultValue)
            My.Settings.DrawModel_LoadsShowNodalValues = CBool(My.Settings.Properties(StringTable.GetString(-1870145051)).DefaultValue)
            My.Settings.DrawModel_LoadsShowElemental = CBool(My.Settings.Properties(StringTable.GetString(-1870145152)).DefaultValue)
            My.Settings.DrawModel_LoadsShowElementalValues = CBool(My.Settings.Properties(StringTable.GetString(-1870145107)).DefaultValue)
            My.Settings.DrawModel_AccelShowValues = CBool(My.Settings.Properties(StringTable.GetString(-1870145196)).DefaultValue)
            My.Settings.DrawModel_AccelShowVectors = CBool(My.Settings.Properties(StringTable.GetString(-1870145164)).DefaultValue)
            My.Settings.DrawModel_LoadsResultantForcesOption = CBool(My.Settings.Properties(StringTable.GetString(-1870145261)).DefaultValue)
            ApplySettingsToControls(2)
        End If
        If TabID = 3 OrElse TabID = 0 Then
            My.Settings.DrawNVM_ShowNodalValues = CBool(My.Settings.Properties(StringTable.GetString(-1870145224)).DefaultValue)
            My.Settings.DrawNVM_ShowMinMaxValues = CBool(My.Settings.Properties(StringTable.GetString(-1870145830)).DefaultValue)
            My.Settings.DrawNVM_ShowZeroValues = CBool(My.Settings.Properties(StringTable.GetString(-1870145797)).DefaultValue)
            My.Settings.DrawNVM_ShowIntermediateValues = CBool(My.Settings.Properties(StringTable.GetString(-1870145890)).DefaultValue)
            My.Settings.DrawNVM_ShowIntermediateLines = CBool(My.Settings.Properties(StringTable.GetString(-1870145863)).DefaultValue)
            My.Settings.DrawNVM_ShowFill = CBool(My.Settings.Properties(StringTable.GetString(-1870145947)).DefaultValue)
            My.Settings.DrawNVM_ALLPositiveDirectionBottomFiber = CBool(My.Settings.Properties(StringTable.GetString(-1870145922)).DefaultValue)
            My.Settings.DrawNVM_AxialPositiveInTension = CBool(My.Settings.Properties(StringTable.GetString(-1870146016)).DefaultValue)
            My.Settings.DrawNVM_ShearPositiveClockwise = CBool(My.Settings.Properties(StringTable.GetString(-1870145589)).DefaultValue)
            My.Settings.DrawNVM_MomentPositiveBottomFiberTension = CBool(My.Settings.Properties(StringTable.GetString(-1870145546)).DefaultValue)
            ApplySettingsToControls(3)
        End If
        If TabID = 4 OrElse TabID = 0 Then
            ' Color.FromName resolves only color names, so each default in this block is read as a
            ' name; a name it does not recognise yields a Color that is not a known color.
            My.Settings.ColorsGeneral_Axes = Color.FromName(CStr(My.Settings.Properties(StringTable.GetString(-1870145625)).DefaultValue))
            My.Settings.ColorsGeneral_Background = Color.FromName(CStr(My.Settings.Properties(StringTable.GetString(-1870186919)).DefaultValue))
            My.Settings.ColorsGeneral_Grid = Color.FromName(CStr(My.Settings.Properties(StringTable.GetString(-1870145602)).DefaultValue))
            My.Settings.ColorsModel_Acceleration = Color.FromName(CStr(My.Settings.Properties(StringTable.GetString(-1870145707)).DefaultValue))
            My.Settings.ColorsModel_ElementalLoads = Color.FromName(CStr(My.Settings.Properties(StringTable.GetString(-1870145674)).DefaultValue))
            My.Settings.ColorsModel_Elements = Color.FromName(CStr(My.Settings.Properties(StringTable.GetString(-1870186998)).DefaultValue))
            My.Settings.ColorsModel_NodalLoads = Color.FromName(CStr(My.Settings.Properties(StringTable.GetString(-1870145771)).DefaultValue))
            My.Settings.ColorsModel_Nodes = Color.FromName(CStr(My.Settings.Properties(StringTable.GetString(-1870145752)).DefaultValue))
            My.Settings.ColorsGUI_ActiveElement = Color.FromName(CStr(My.Settings.Properties(StringTable.GetString(-1870146368)).DefaultValue))
            My.Settings.ColorsGUI_ActiveNode = Color.FromName(CStr(My.Settings.Properties(StringTable.GetString(-1870146334)).DefaultValue))
            My.Settings.ColorsGUI_CursorValues = Color.FromName(CStr(My.Settings.Properties(StringTable.GetString(-1870146425)).DefaultValue))
            My.Settings.ColorsGUI_SnapRectangle = Color.FromName(CStr(My.Settings.Properties(StringTable.GetString(-1870146406)).DefaultValue))
            My.Settings.ColorsGUI_ZoomWindow = Color.FromName(CStr(My.Settings.Properties(StringTable.GetString(-1870146372)).DefaultValue))
            My.Settings.ColorsNVM_AxialForce = Color.FromName(CStr(My.Settings.Properties(StringTable.GetString(-1870146479)).DefaultValue))
            My.Settings.ColorsNVM_BendingMoment = Color.FromName(CStr(My.Settings.Properties(StringTable.GetString(-1870146442)).DefaultValue))
            My.Settings.ColorsNVM_ShearForce = Color.FromName(CStr(My.Settings.Properties(StringTable.GetString(-1870146552)).DefaultValue))
            ' The three fill transparencies are numeric settings, so their defaults go through
            ' CDec rather than Color.FromName.
            My.Settings.ColorsNVM_FillTransparencyAxialForce = CDec(My.Settings.Properties(StringTable.GetString(-1870146515)).DefaultValue)
            My.Settings.ColorsNVM_FillTransparencyBendingMoment = CDec(My.Settings.Properties(StringTable.GetString(-1870146094)).DefaultValue)
            My.Settings.ColorsNVM_FillTransparencyShearForce = CDec(My.Settings.Properties(StringTable.GetString(-1870146172)).DefaultValue)
            My.Settings.ColorsD_DeformedModel = Color.FromName(CStr(My.Settings.Properties(StringTable.GetString(-1870146135)).DefaultValue))
            My.Settings.ColorsF_ElementEndForces = Color.FromName(CStr(My.Settings.Properties(StringTable.GetString(-1870146227)).DefaultValue))
            My.Settings.ColorsF_EquilibriumCalculations = Color.FromName(CStr(My.Settings.Properties(StringTable.GetString(-1870146194)).DefaultValue))
            My.Settings.ColorsF_SupportReactions = Color.FromName(CStr(My.Settings.Properties(StringTable.GetString(-1870146296)).DefaultValue))
            ApplySettingsToControls(4)
        End If
        If TabID = 5 OrElse TabID = 0 Then
            ' All six decimal-place counts are converted through CDec before tab 5 is refreshed.
            My.Settings.Decimals_Coordinate = CDec(My.Settings.Properties(StringTable.GetString(-1870146263)).DefaultValue)
            My.Settings.Decimals_Length = CDec(My.Settings.Properties(StringTable.GetString(-1870146865)).DefaultValue)
            My.Settings.Decimals_Displacement = CDec(My.Settings.Properties(StringTable.GetString(-1870146855)).DefaultValue)
            My.Settings.Decimals_Rotation = CDec(My.Settings.Properties(StringTable.GetString(-1870146819)).DefaultValue)
            My.Settings.Decimals_Force = CDec(My.Settings.Properties(StringTable.GetString(-1870146923)).DefaultValue)
            My.Settings.Decimals_Moment = CDec(My.Settings.Properties(StringTable.GetString(-1870146912)).DefaultValue)
            ApplySettingsToControls(5)
        End If
        If TabID = 6 OrElse TabID = 0 Then
            ' Most font sizes here are Decimal, but FontSize_NVMDFCursorPositions and
            ' FontSize_FElementEndForces are held as strings, hence the CStr on those two.
            My.Settings.FontSize_PictureTitle = CDec(My.Settings.Properties(StringTable.GetString(-1870146886)).DefaultValue)
            My.Settings.FontSize_Axes = CDec(My.Settings.Properties(StringTable.GetString(-1870146978)).DefaultValue)
            My.Settings.FontSize_Nodes = CDec(My.Settings.Properties(StringTable.GetString(-1870146966)).DefaultValue)
            My.Settings.FontSize_Elements = CDec(My.Settings.Properties(StringTable.GetString(-1870147067)).DefaultValue)
            My.Settings.FontSize_NodalLoads = CDec(My.Settings.Properties(StringTable.GetString(-1870147043)).DefaultValue)
            My.Settings.FontSize_ElementalLoads = CDec(My.Settings.Properties(StringTable.GetString(-1870147021)).DefaultValue)
            My.Settings.FontSize_Acceleration = CDec(My.Settings.Properties(StringTable.GetString(-1870146603)).DefaultValue)
            My.Settings.FontSize_NVMNodalValues = CDec(My.Settings.Properties(StringTable.GetString(-1870146583)).DefaultValue)
            My.Settings.FontSize_NVMIntermediateValues = CDec(My.Settings.Properties(StringTable.GetString(-1870146677)).DefaultValue)
            My.Settings.FontSize_NVMDFCursorPositions = CStr(My.Settings.Properties(StringTable.GetString(-1870146634)).DefaultValue)
            My.Settings.FontSize_NVMDFCursorValues = CDec(My.Settings.Properties(StringTable.GetString(-1870146734)).DefaultValue)
            My.Settings.FontSize_FSupportReactions = CDec(My.Settings.Properties(StringTable.GetString(-1870146703)).DefaultValue)
            My.Settings.FontSize_FElementEndForces = CStr(My.Settings.Properties(StringTable.GetString(-1870146800)).DefaultValue)
            My.Settings.FontSize_FEquilibriumCalculations = CDec(My.Settings.Properties(StringTable.GetString(-1870146753)).DefaultValue)
            ApplySettingsToControls(6)
        End If
        If TabID = 7 OrElse TabID = 0 Then
            ' The last group holds two result switches, which are refreshed through
            ' ApplySettingsToControls(7).
            My.Settings.Results_ElementLocalForcesAsDiagrams = CBool(My.Settings.Properties(StringTable.GetString(-1870147353)).DefaultValue)
            My.Settings.Results_AnalysisReportUseColors = CBool(My.Settings.Properties(StringTable.GetString(-1870147444)).DefaultValue)
            ApplySettingsToControls(7)
        End If
    End Sub
End Class
