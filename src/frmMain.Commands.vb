' Handles the main form's menu, toolbar and status-bar commands for a frame model: cleaning and
' analysing the model, opening table and property dialogs, new and save prompts, model and view
' history, diagram selection and scaling, and image output to clipboard, printer and file. The
' commands read and change the shared ModelAndAnalysis.Model and AppState. Most of them set
' AppState.ExportSettings to choose what is drawn, then call ModelRenderer.RenderPicture with
' AppState.View. Image output keeps a fixed order: ModelRenderer.CreateFrameBuffer draws off
' screen, and AppState.DrawBitmap is read only after that. The clipboard copy and a successful
' file save then dispose AppState.DrawSurface. Context commands act on the node in
' _hoveredNodeIndex or the element in _nearestElementIndex.
Imports System.Text
Imports System.IO
Imports System.Math

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cleans the model before running the analysis. Zero-length elements are removed first; then
    ''' nodes not connected to any element are circled and removed. Each removal happens only after
    ''' the user confirms with OK. Choosing Cancel at either prompt leaves the method without
    ''' analysing or redrawing. Once both checks pass or have been fixed, RunAnalysis runs, the
    ''' picture is redrawn and the toolbar state is refreshed.
    ''' </summary>
    Private Sub ValidateAndHighlightNodes(sender As Object, e As EventArgs) Handles MenuItem15.Click, ToolButton20.Click
        ' Disposing the default instance makes My.Forms create a fresh materials and sections form
        ' the next time it is used.
        If My.Forms.frmMaterialsSections IsNot Nothing Then
            My.Forms.frmMaterialsSections.Dispose()
        End If

        'check Elements connectivity 
        Dim SomeElementsAreInvalid As Boolean = False
        ' Elements are numbered from 1 to NumELEMENTS. One element with length exactly 0.0 is
        ' enough to trigger the prompt, so the scan stops at the first one found.
        For i As Integer = 1 To ModelAndAnalysis.Model.NumELEMENTS
            If ModelAndAnalysis.Model.GetElementLength(i) = 0.0R Then
                SomeElementsAreInvalid = True
                Exit For
            End If
        Next

        If SomeElementsAreInvalid Then
            Dim msgBoxResult0 As DialogResult = MessageBox.Show( _
                StringTable.GetString(-1870192199), _
                AppState.Title, _
                MessageBoxButtons.OKCancel, _
                MessageBoxIcon.Exclamation)
            If msgBoxResult0 = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            ElseIf msgBoxResult0 = Windows.Forms.DialogResult.OK Then
                ' Removes one zero-length element per pass and restarts the scan, because the For
                ' bound is read only once on entry while each removal lowers NumELEMENTS. The flag
                ' clears only when a pass reaches the last element without a hit. Example: with
                ' three elements where element 2 has zero length, pass one removes it; pass two
                ' scans 1 to 2, finds none and clears the flag at i = 2.
                While SomeElementsAreInvalid
                    For i As Integer = 1 To ModelAndAnalysis.Model.NumELEMENTS
                        If ModelAndAnalysis.Model.GetElementLength(i) = 0.0R Then
                            ModelAndAnalysis.Model.RemoveElement(i)
                            Exit For
                        ElseIf i = ModelAndAnalysis.Model.NumELEMENTS Then
                            SomeElementsAreInvalid = False
                        End If
                    Next
                    ' With no elements left the For body never runs, so this check is what ends
                    ' the While loop in that case.
                    If ModelAndAnalysis.Model.NumELEMENTS = 0 Then SomeElementsAreInvalid = False
                End While
            End If
        End If

        Dim SomeNodesAreNotConnected As Boolean = False
        Dim counter11 As Long = 0

        ' detecting any unused Node
        Dim NotConnectedNodes() As Long = Nothing
        ' Collects the 1-based numbers of unconnected nodes, growing the array by one slot per hit
        ' with ReDim Preserve; counter11 ends as the number found.
        For i As Integer = 1 To ModelAndAnalysis.Model.GetNodeCount()
            If Not ModelAndAnalysis.Model.IsNodeConnected(i) Then
                counter11 += 1
                ReDim Preserve NotConnectedNodes(0 To counter11 - 1)
                NotConnectedNodes(counter11 - 1) = i
            End If
        Next
        If counter11 > 0 Then
            SomeNodesAreNotConnected = True

            ' highlight the unused Nodes
            For j As Long = 1 To counter11
                Dim HighlightBrush As New SolidBrush(Color.FromArgb(60, My.Settings.ColorsGUI_ActiveNode))
                Dim HighlightPen As New Pen(My.Settings.ColorsGUI_ActiveNode, 3)
                ' The stored number is 1-based, so one is subtracted to index Node. X and Y are
                ' converted separately, and the Y conversion also takes the picture height.
                Dim NodeX As Integer = CInt(CanvasDrawing.ToDeviceUnits(ModelAndAnalysis.Model.Node(CInt(NotConnectedNodes(CInt(j - 1)) - 1)).X, AppState.View.Transform))
                Dim NodeY As Integer = CInt(CanvasDrawing.ToDeviceY(ModelAndAnalysis.Model.Node(CInt(NotConnectedNodes(CInt(j - 1)) - 1)).Y, AppState.View.Transform, GetPictureBox1().Height))
                ' Each unconnected node gets a 32-pixel circle centred on it, filled with the
                ' active-node colour at alpha 60 and outlined with a 3-pixel pen. The circles are
                ' painted straight onto the control through CreateGraphics, so a later repaint
                ' does not keep them.
                GetPictureBox1().CreateGraphics().FillEllipse(HighlightBrush, NodeX - 16, NodeY - 16, 32, 32)
                GetPictureBox1().CreateGraphics().DrawEllipse(HighlightPen, NodeX - 16, NodeY - 16, 32, 32)
            Next
        End If


        If SomeNodesAreNotConnected Then
            Dim msgBoxResult1 As DialogResult = MessageBox.Show( _
                "There are Nodes in the model that are not connected to any Element. " & vbCrLf & vbCrLf & _
                "Underlined Nodes will be Deleted if you click OK. " & vbCrLf & _
                "If you click Cancel, these nodes will remain in the model ", _
                AppState.Title, _
                MessageBoxButtons.OKCancel, _
                MessageBoxIcon.Exclamation)
            If msgBoxResult1 = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            ElseIf msgBoxResult1 = Windows.Forms.DialogResult.OK Then
                ' Same one-at-a-time removal as for elements: each pass deletes the first
                ' unconnected node found and rescans, since the node count shrinks. The flag
                ' clears when a pass reaches the last node with none found, or when no nodes
                ' remain.
                While SomeNodesAreNotConnected
                    For i As Integer = 1 To ModelAndAnalysis.Model.GetNodeCount()
                        If Not ModelAndAnalysis.Model.IsNodeConnected(i) Then
                            ModelAndAnalysis.Model.RemoveNode(i, False)
                            Exit For
                        ElseIf i = ModelAndAnalysis.Model.GetNodeCount() Then
                            SomeNodesAreNotConnected = False
                        End If
                    Next
                    If ModelAndAnalysis.Model.GetNodeCount() = 0 Then SomeNodesAreNotConnected = False
                End While
            End If
        End If

        ' Execute Analysis
        ModelAndAnalysis.Model.RunAnalysis()
        ' Redraws with whatever ExportSettings is current, so a diagram view that was already
        ' selected is drawn again after the analysis.
        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
        Call SetToolStripItems()
    End Sub

#Region "DEBUG STUFF"
    Private Sub DrawGraphicsDemo(sender As Object, e As EventArgs)
        Dim newGraph As Graphics = GetPictureBox1().CreateGraphics
        Dim newPen As New Pen(Color.Red)


        newPen.Width = 5
        newGraph.DrawLine(newPen, 1, 1, 45, 65)
        newGraph.DrawBezier(newPen, 15, 15, 30, 30, 45, 30, 87, 20)

        Dim myPoints() As PointF = Nothing

        ReDim myPoints(0 To 5)


        myPoints(0) = New PointF(1, 1)
        myPoints(1) = New PointF(20, 10)
        myPoints(2) = New PointF(5, 4)
        myPoints(3) = New PointF(100, 2)
        myPoints(4) = New PointF(200, 50)
        myPoints(5) = New PointF(39, 45)

        newGraph.DrawPolygon(newPen, myPoints)

        Dim newbrush1 As New SolidBrush(Color.Blue)

        ReDim myPoints(0 To 5)

        myPoints(0) = New PointF(20, 20)
        myPoints(1) = New PointF(50, 100)
        myPoints(2) = New PointF(60, 10)
        myPoints(3) = New PointF(200, 4)
        myPoints(4) = New PointF(0, 0)
        myPoints(5) = New PointF(20, 20)


        newGraph.FillPolygon(newbrush1, myPoints)
        newGraph.FillRectangle(newbrush1, New RectangleF(50, 50, 100, 100))
        newGraph.FillPie(newbrush1, New Rectangle(110, 110, 300, 300), 0.0F, 90.0F)


        Dim newFont As New Font("Times New Roman", 24)
        Dim newBrush As New Drawing2D.LinearGradientBrush(Me.ClientRectangle, Color.Red, Color.Green, Drawing2D.LinearGradientMode.Horizontal)
        newGraph.DrawString("Robin's Program", newFont, newBrush, New RectangleF(10, 10, 100, 200))
        newGraph.DrawString("Robin's Program", newFont, newBrush, 10, 10)

        Dim broadRedPen As New Pen(Color.Red, 1)
        broadRedPen.StartCap = Drawing2D.LineCap.ArrowAnchor
        broadRedPen.EndCap = Drawing2D.LineCap.ArrowAnchor
        newGraph.DrawLine(broadRedPen, 0, 0, 30, 130)

        newPen.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the nodes table modally. Like the other table commands, it first resets ExportSettings
    ''' to WholeModel.
    ''' </summary>
    Private Sub ShowNodesTable(sender As Object, e As EventArgs) Handles MenuItem10.Click, ToolButton10.Click
        AppState.ExportSettings = AppState.ExportOptions.WholeModel
        Call New frmModelTable(frmModelTable.TableKind.Nodes).ShowDialog()
    End Sub

    ''' <summary>
    ''' Resets ExportSettings to WholeModel, then shows the units form modally through its My.Forms
    ''' default instance.
    ''' </summary>
    Private Sub ShowUnitConverter(sender As Object, e As EventArgs) Handles OpenMenuItem.Click
        AppState.ExportSettings = AppState.ExportOptions.WholeModel
        My.Forms.FrmUnits22.ShowDialog()
    End Sub

    Private Sub ShowSettingsDialog(sender As Object, e As EventArgs) Handles MenuItem26.Click
        AppState.ExportSettings = AppState.ExportOptions.WholeModel
        My.Forms.FrmSettings.ShowDialog()
    End Sub
#End Region

    ''' <summary>
    ''' The elements table needs at least one material and at least one section. The three guards
    ''' cover both missing, only materials missing, and only sections missing, each with its own
    ''' warning. The table opens only when both counts are at least 1.
    ''' </summary>
    Private Sub ShowElementsTable(sender As Object, e As EventArgs) Handles MenuItem12.Click, ToolButton12.Click
        If ModelAndAnalysis.Model.NumMATERIALS = 0 AndAlso ModelAndAnalysis.Model.NumSECTIONS = 0 Then
            StatusNotifier.ShowNotification(GetLabel1(), StringTable.GetString(-1870191085), StatusNotifier.NotificationKind.Warning, 4)
            Exit Sub
        End If
        If ModelAndAnalysis.Model.NumMATERIALS = 0 AndAlso ModelAndAnalysis.Model.NumSECTIONS >= 1 Then
            StatusNotifier.ShowNotification(GetLabel1(), StringTable.GetString(-1870143601), StatusNotifier.NotificationKind.Warning, 4)
            Exit Sub
        End If
        If ModelAndAnalysis.Model.NumSECTIONS = 0 AndAlso ModelAndAnalysis.Model.NumMATERIALS >= 1 Then
            StatusNotifier.ShowNotification(GetLabel1(), StringTable.GetString(-1870143662), StatusNotifier.NotificationKind.Warning, 4)
            Exit Sub
        End If

        AppState.ExportSettings = AppState.ExportOptions.WholeModel
        Call New frmModelTable(frmModelTable.TableKind.Elements).ShowDialog()
    End Sub

    ''' <summary>
    ''' Writes the model to AppState.FilePath and then refreshes the title bar. The export's Boolean
    ''' result is not examined here, so the title is updated either way.
    ''' </summary>
    Private Sub SaveCurrentFile()
        BeamModelIO.ExportModelFile(AppState.FilePath)
        Call SetMainFormText()
    End Sub

    Private Sub SaveCurrentFileClick(sender As Object, e As EventArgs) Handles MenuItem04.Click, ToolButton03.Click
        Call SaveCurrentFile()
    End Sub

    ''' <summary>
    ''' Decides whether a command that would replace the current model may go ahead. It returns True
    ''' when there are no unsaved changes, when the user answers No, or when the user answers Yes
    ''' and the export to AppState.FilePath succeeds. It returns False on Cancel or a failed export.
    ''' </summary>
    Public Function CheckSaveAllOKToProceed() As Boolean
        If Not BeamModelIO.HasUnsavedChanges() Then
            Return True
        End If

        Dim msgBoxResult1 As DialogResult = MessageBox.Show( _
            StringTable.GetString(-1870143706) & Utilities.GetCurrentFileName() & StringTable.GetString(-1870144298), _
            AppState.Title, _
            MessageBoxButtons.YesNoCancel, _
            MessageBoxIcon.Exclamation)
        If msgBoxResult1 = Windows.Forms.DialogResult.Cancel Then
            Return False
        ElseIf msgBoxResult1 = Windows.Forms.DialogResult.Yes Then
            If BeamModelIO.ExportModelFile(AppState.FilePath) Then
                Return True
            End If
            Return False
        ElseIf msgBoxResult1 = Windows.Forms.DialogResult.No Then
            Return True
        End If
        ' Any other dialog result is treated like Cancel.
        Return False
    End Function

    ''' <summary>
    ''' The save prompt must run before ClearModel so that unsaved work can still be exported. The
    ''' picture is rendered last, after the model, scale defaults, file path and form state have all
    ''' been reset.
    ''' </summary>
    Private Sub StartNewFile()
        If Not CheckSaveAllOKToProceed() Then Exit Sub

        'Clear Data from current Model in memory
        ModelAndAnalysis.Model.ClearModel()


        'Reset the current defaults
        Call LoadDefaultPictureScaleSettings()

        'Reset the current File name
        AppState.FilePath = String.Empty

        'Reset everything to prepare the application for a new Model
        PrepareForNewFile()

        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)


    End Sub

    Private Sub StartNewFileClick(sender As Object, e As EventArgs) Handles MenuItem02.Click, ToolButton01.Click
        Call StartNewFile()
    End Sub

    ''' <summary>
    ''' SaveCurrentFile calls this after exporting, so the title shows the current file name.
    ''' </summary>
    Public Sub SetMainFormText()
        'Put the file name and the application name in the title bar
        Me.Text = Utilities.GetCurrentFileName() & " - " & _
                   AppState.Title
    End Sub

    ''' <summary>
    ''' Nodal loads need at least one node; with none, a warning is shown and no table opens.
    ''' </summary>
    Private Sub ShowNodalLoadsTable(sender As Object, e As EventArgs) Handles MenuItem13.Click, ToolButton13.Click
        If ModelAndAnalysis.Model.GetNodeCount() = 0 Then
            StatusNotifier.ShowNotification(GetLabel1(), _
                            "There are no Nodes in the model. " & vbCrLf & _
                            "You must create one or more Nodes to display Node information. ", _
                            StatusNotifier.NotificationKind.Warning, 4)
            Exit Sub
        End If

        AppState.ExportSettings = AppState.ExportOptions.WholeModel
        Call New frmModelTable(frmModelTable.TableKind.NodalLoads).ShowDialog()
    End Sub

    ''' <summary>
    ''' Element loads need at least one element; with NumELEMENTS at 0, a warning is shown and no
    ''' table opens.
    ''' </summary>
    Private Sub ShowElementLoadsTable(sender As Object, e As EventArgs) Handles MenuItem14.Click, ToolButton14.Click
        If ModelAndAnalysis.Model.NumELEMENTS = 0 Then
            StatusNotifier.ShowNotification(GetLabel1(), _
                            "There are no Nodes in the model. " & vbCrLf & _
                            "You must create one or more Nodes and corresponding Elements before you can edit Element information. ", _
                            StatusNotifier.NotificationKind.Warning, 4)
            Exit Sub
        End If

        AppState.ExportSettings = AppState.ExportOptions.WholeModel
        Call New frmModelTable(frmModelTable.TableKind.ElementLoads).ShowDialog()
    End Sub


#Region "GUI STUFF"

    ''' <summary>
    ''' Greys out each status-bar label whose drawing option is off: label 1 is axes, 2 grid, 3 snap
    ''' mode and 4 snap to node.
    ''' </summary>
    Public Sub SetStatusBarItems()
        If My.Settings.DrawGeneral_ShowAxes Then
            GetStatusLabel1().ForeColor = SystemColors.ControlText
        Else
            GetStatusLabel1().ForeColor = SystemColors.InactiveCaption
        End If

        If My.Settings.DrawGeneral_ShowGrid Then
            GetStatusLabel2().ForeColor = SystemColors.ControlText
        Else
            GetStatusLabel2().ForeColor = SystemColors.InactiveCaption
        End If

        If My.Settings.DrawGeneral_SnapModeOption Then
            GetStatusLabel3().ForeColor = SystemColors.ControlText
        Else
            GetStatusLabel3().ForeColor = SystemColors.InactiveCaption
        End If

        If My.Settings.DrawGeneral_SnapToNodeOption Then
            GetStatusLabel4().ForeColor = SystemColors.ControlText
        Else
            GetStatusLabel4().ForeColor = SystemColors.InactiveCaption
        End If
    End Sub

    ''' <summary>
    ''' Flips the axes label's colour and sets the first checkbox to the opposite of the current
    ''' ShowAxes setting. This method writes only the label colour and the checkbox, not the
    ''' setting.
    ''' </summary>
    Private Sub ToggleAxesMenu(sender As Object, e As EventArgs) Handles GetStatusLabel1.Click
        If My.Settings.DrawGeneral_ShowAxes Then
            GetStatusLabel1().ForeColor = SystemColors.InactiveCaption
            GetCheckBox1().Checked = False
        Else
            GetStatusLabel1().ForeColor = SystemColors.ControlText
            GetCheckBox1().Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the grid label, the ShowGrid setting and the second checkbox.
    ''' </summary>
    Private Sub ToggleGridMenu(sender As Object, e As EventArgs) Handles GetStatusLabel2.Click
        If My.Settings.DrawGeneral_ShowGrid Then
            GetStatusLabel2().ForeColor = SystemColors.InactiveCaption
            GetCheckBox2().Checked = False
        Else
            GetStatusLabel2().ForeColor = SystemColors.ControlText
            GetCheckBox2().Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the snap-mode label, SnapModeOption and the third checkbox.
    ''' </summary>
    Private Sub ToggleSnapModeMenu(sender As Object, e As EventArgs) Handles GetStatusLabel3.Click
        If My.Settings.DrawGeneral_SnapModeOption Then
            GetStatusLabel3().ForeColor = SystemColors.InactiveCaption
            GetCheckBox3().Checked = False
        Else
            GetStatusLabel3().ForeColor = SystemColors.ControlText
            GetCheckBox3().Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the snap-to-node label, SnapToNodeOption and the fourth checkbox.
    ''' </summary>
    Private Sub ToggleSnapToNodeMenu(sender As Object, e As EventArgs) Handles GetStatusLabel4.Click
        If My.Settings.DrawGeneral_SnapToNodeOption Then
            GetStatusLabel4().ForeColor = SystemColors.InactiveCaption
            GetCheckBox4().Checked = False
        Else
            GetStatusLabel4().ForeColor = SystemColors.ControlText
            GetCheckBox4().Checked = True
        End If
    End Sub

    Private Sub GoToPreviousStateClick(sender As Object, e As EventArgs) Handles GetToolButton1.Click
        Call GoToPreviousState()
    End Sub

    Private Sub GoToNextStateClick(sender As Object, e As EventArgs) Handles GetToolButton2.Click
        Call GoToNextState()
    End Sub

    ''' <summary>
    ''' Replaces the model with history entry HistoryIndex - 1, obtained through DeepCopy, and moves
    ''' the index back. There is no bound check, so HistoryIndex must be at least 1 when this is
    ''' called. After the redraw the model is marked not analysed, and SetToolStripItems then
    ''' refreshes the toolbar.
    ''' </summary>
    Private Sub GoToPreviousState()
        ModelAndAnalysis.Model = ModelAndAnalysis.DeepCopy(Of ModelAndAnalysis.ModelStructure)(AppState.Models(AppState.HistoryIndex - 1))
        AppState.HistoryIndex = AppState.HistoryIndex - 1

        'choose to draw the whole model
        AppState.ExportSettings = AppState.ExportOptions.WholeModel
        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)

        'Place the program in a non-analyzed state.
        ModelAndAnalysis.Model.Analyzed = False

        Call SetToolStripItems()

    End Sub

    ''' <summary>
    ''' Mirror of GoToPreviousState, reading entry HistoryIndex + 1 and advancing the index.
    ''' </summary>
    Private Sub GoToNextState()
        'no need to test for values above maximum because the GUI control will disable the control

        ModelAndAnalysis.Model = ModelAndAnalysis.DeepCopy(Of ModelAndAnalysis.ModelStructure)(AppState.Models(AppState.HistoryIndex + 1))
        AppState.HistoryIndex = AppState.HistoryIndex + 1

        'choose to draw the whole model
        AppState.ExportSettings = AppState.ExportOptions.WholeModel
        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)

        'Place the program in a non-analyzed state.
        ModelAndAnalysis.Model.Analyzed = False

        Call SetToolStripItems()
    End Sub

    Private Sub CopyImageClick(sender As Object, e As EventArgs) Handles GetMenuItem1.Click, ToolButton05.Click
        Call CopyImageToClipboard()
    End Sub


    ''' <summary>
    ''' Renders the current view into the off-screen frame and copies AppState.DrawBitmap to the
    ''' clipboard. A success or warning notification follows, and the drawing surface is disposed in
    ''' both outcomes.
    ''' </summary>
    Private Sub CopyImageToClipboard()
        'Draw to an OFFSCREEN HIDDEN bitmap
        ModelRenderer.CreateFrameBuffer(GetPictureBox1(), AppState.View, AppState.ExportSettings)

        'Transfer current picture to clipboard
        Try
            Clipboard.SetImage(AppState.DrawBitmap)

            StatusNotifier.ShowNotification(GetLabel1(), "Current MainView Drawing Copied to the Clipboard", StatusNotifier.NotificationKind.Information, 4)

        Catch ExternExcep As Runtime.InteropServices.ExternalException
            ' Clipboard.SetImage throws ExternalException when the clipboard cannot be opened, for
            ' example while another process holds it. The warning appends that exception's
            ' message.
            StatusNotifier.ShowNotification(GetLabel1(), StringTable.GetString(-1870180667) & ExternExcep.Message, StatusNotifier.NotificationKind.Warning, 4)
        End Try

        ' Runs after the Try in both outcomes, releasing AppState.DrawSurface once the bitmap has
        ' been used.
        AppState.DrawSurface.Dispose()
    End Sub
#End Region

#Region "PicturePrinting"

    ''' <summary>
    ''' Prints a single page: the view is rendered off screen and the bitmap is drawn with its
    ''' top-left corner at (100, 100) in page coordinates. HasMorePages is left False, so printing
    ''' stops after this page.
    ''' </summary>
    Private Sub PrintPage(ByVal sender As Object, _
        ByVal e As Printing.PrintPageEventArgs) Handles PrintDocument01.PrintPage
        'Draw to an OFFSCREEN HIDDEN bitmap
        ModelRenderer.CreateFrameBuffer(GetPictureBox1(), AppState.View, AppState.ExportSettings)

        'Write your drawing here using e.Graphics
        e.Graphics.DrawImage(AppState.DrawBitmap, 100, 100)

    End Sub

#End Region

#Region "Zoom"
    ''' <summary>
    ''' Switches the display back to the plain model drawing and redraws.
    ''' </summary>
    Private Sub SetViewAll(sender As Object, e As EventArgs) Handles MenuItem17.Click, ToolButton15.Click, GetMenuItem9.Click
        AppState.ExportSettings = AppState.ExportOptions.WholeModel
        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
    End Sub

    ''' <summary>
    ''' Each diagram command only sets ExportSettings to its diagram and redraws. AdjustViewByButton
    ''' is the code that changes the diagram scales.
    ''' </summary>
    Private Sub ShowBendingMoment(sender As Object, e As EventArgs) Handles MenuItem20.Click, ToolButton18.Click
        AppState.ExportSettings = AppState.ExportOptions.BendingMoment
        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
    End Sub

    Private Sub ShowShearForce(sender As Object, e As EventArgs) Handles MenuItem19.Click, ToolButton17.Click
        AppState.ExportSettings = AppState.ExportOptions.ShearForce
        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
    End Sub

    Private Sub ShowAxialForce(sender As Object, e As EventArgs) Handles MenuItem18.Click, ToolButton16.Click
        AppState.ExportSettings = AppState.ExportOptions.AxialForce
        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
    End Sub

    ''' <summary>
    ''' Steps the size of whatever is currently drawn: the symbol size for the model and ruler
    ''' views, or the scale of the axial, shear, moment or deformation diagram. The direction comes
    ''' from the button's Name: btnZoomWindowIn gives +1 and btnZoomWindowOut gives -1. Any other
    ''' name leaves StartValue at 0, so nothing changes.
    ''' </summary>
    Private Sub AdjustViewByButton(sender As Object, e As EventArgs) Handles Button01.Click, Button02.Click
        Dim StartValue As Double
        Dim MaxMoment As Double
        Dim MaxAxial As Double
        Dim MaxShear As Double
        Dim PictureDiagonal As Double
        Dim MaxForces(2) As Double
        Dim MaxDeflection As Double
        Dim ctlArrowButton As Button = DirectCast(sender, Button)
        Dim PanelName As String = ctlArrowButton.Name

        Select Case PanelName
            Case "btnZoomWindowIn"
                StartValue = 1
            Case "btnZoomWindowOut"
                StartValue = -1
        End Select

        ' Picture diagonal in pixels, used as the largest size a zoomed-in diagram peak may reach;
        ' a 600 by 800 picture gives 1000.
        PictureDiagonal = Sqrt(CDbl(GetPictureBox1().Width) ^ 2 + CDbl(GetPictureBox1().Height) ^ 2)

        ' Maximum element forces are fetched only for non-model views: index 0 is axial, 1 is
        ' shear and 2 is moment.
        If AppState.ExportSettings <> AppState.ExportOptions.WholeModel Then
            MaxForces = ModelAndAnalysis.Model.GetMaxElementForces()
            MaxAxial = MaxForces(0)
            MaxShear = MaxForces(1)
            MaxMoment = MaxForces(2)
        End If

        Select Case AppState.ExportSettings
            Case AppState.ExportOptions.WholeModel, AppState.ExportOptions.Ruler
                ' Each step changes SymbolSize by 30 / Scale, for example 15 at Scale 2. Max keeps
                ' the size at zero or above.
                AppState.View.Results.SymbolSize = Max(0, AppState.View.Results.SymbolSize + StartValue * 30 / AppState.View.Transform.Scale)
            Case AppState.ExportOptions.AxialForce
                ' Zoom-out lowers the axial scale by 15 / Scale / MaxAxial per click, so the drawn
                ' peak MaxAxial * Scale * AxialScale drops by 15 per click. For example, Scale 2
                ' and MaxAxial 50 give a step of 0.15. A zero maximum skips both directions, which
                ' avoids dividing by zero.
                If StartValue = -1 AndAlso MaxAxial <> 0 Then
                    AppState.View.Results.AxialScale = Max(0, AppState.View.Results.AxialScale + StartValue * 15 / AppState.View.Transform.Scale / MaxAxial)
                ElseIf StartValue = 1 AndAlso MaxAxial <> 0 Then
                    ' While the drawn peak is smaller than the diagonal, zoom in steps up.
                    ' Otherwise the scale is set so the peak equals the diagonal: 1000 / 2 / 50 =
                    ' 10.
                    If MaxAxial * AppState.View.Transform.Scale * AppState.View.Results.AxialScale < PictureDiagonal Then
                        AppState.View.Results.AxialScale = Max(0, AppState.View.Results.AxialScale + StartValue * 15 / AppState.View.Transform.Scale / MaxAxial)
                    Else
                        AppState.View.Results.AxialScale = PictureDiagonal / AppState.View.Transform.Scale / MaxAxial
                    End If
                End If
            ' Shear follows the axial logic with its own maximum and scale, including the cap that
            ' makes the peak equal to the diagonal on zoom-in.
            Case AppState.ExportOptions.ShearForce
                If StartValue = -1 AndAlso MaxShear <> 0 Then
                    AppState.View.Results.ShearScale = Max(0, AppState.View.Results.ShearScale + StartValue * 15 / AppState.View.Transform.Scale / MaxShear)
                ElseIf StartValue = 1 AndAlso MaxShear <> 0 Then
                    If MaxShear * AppState.View.Transform.Scale * AppState.View.Results.ShearScale < PictureDiagonal Then
                        AppState.View.Results.ShearScale = Max(0, AppState.View.Results.ShearScale + StartValue * 15 / AppState.View.Transform.Scale / MaxShear)
                    Else
                        AppState.View.Results.ShearScale = PictureDiagonal / AppState.View.Transform.Scale / MaxShear
                    End If
                End If
            ' Bending moment follows the same logic, using MaxMoment and MomentScale.
            Case AppState.ExportOptions.BendingMoment
                If StartValue = -1 AndAlso MaxMoment <> 0 Then
                    AppState.View.Results.MomentScale = Max(0, AppState.View.Results.MomentScale + StartValue * 15 / AppState.View.Transform.Scale / MaxMoment)
                ElseIf StartValue = 1 AndAlso MaxMoment <> 0 Then
                    If MaxMoment * AppState.View.Transform.Scale * AppState.View.Results.MomentScale < PictureDiagonal Then
                        AppState.View.Results.MomentScale = Max(0, AppState.View.Results.MomentScale + StartValue * 15 / AppState.View.Transform.Scale / MaxMoment)
                    Else
                        AppState.View.Results.MomentScale = PictureDiagonal / AppState.View.Transform.Scale / MaxMoment
                    End If
                End If
            ' The deformation scale steps both ways with no diagonal cap; a zero maximum
            ' deflection leaves it unchanged.
            Case AppState.ExportOptions.DeformedStructure
                MaxDeflection = ModelAndAnalysis.Model.GetMaxDeflection()
                If MaxDeflection <> 0 Then
                    AppState.View.Results.DeformationScale = Max(0, AppState.View.Results.DeformationScale + StartValue * 15 / AppState.View.Transform.Scale / MaxDeflection)
                End If
        End Select

        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
    End Sub

    Private Sub ZoomToExtents(sender As Object, e As EventArgs) Handles MenuItem23.Click, ToolButton07.Click, GetMenuItem4.Click
        ModelRenderer.AnimateTransition(GetPictureBox1(), AppState.View, True, True, AppState.ExportSettings)
    End Sub

    ''' <summary>
    ''' Steps back one entry in the view history. Index 0 is the oldest state, so nothing happens
    ''' there. The index is decremented before the read, so afterwards it points at the restored
    ''' entry.
    ''' </summary>
    Private Sub UndoView(sender As Object, e As EventArgs) Handles ToolButton08.Click, GetMenuItem5.Click
        If AppState.ViewHistoryIndex = 0 Then Exit Sub

        AppState.ViewHistoryIndex = AppState.ViewHistoryIndex - 1

        ' ViewHistory columns hold the scale, the X offset and the Y offset, in that order.
        AppState.View.Transform.Scale = AppState.ViewHistory(AppState.ViewHistoryIndex, 0)
        ' CInt rounds the stored offsets to the nearest whole number.
        AppState.View.Transform.OriginX = CInt(AppState.ViewHistory(AppState.ViewHistoryIndex, 1))
        AppState.View.Transform.OriginY = CInt(AppState.ViewHistory(AppState.ViewHistoryIndex, 2))

        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
    End Sub

    ''' <summary>
    ''' Shows the materials and sections form modally through its My.Forms default instance, after
    ''' resetting ExportSettings to WholeModel.
    ''' </summary>
    Private Sub ShowMaterialsSections(sender As Object, e As EventArgs) Handles MenuItem09.Click, ToolButton09.Click
        AppState.ExportSettings = AppState.ExportOptions.WholeModel
        My.Forms.frmMaterialsSections.ShowDialog()
    End Sub

    ''' <summary>
    ''' Invalidate only queues a repaint of the picture box; nothing is rendered directly here.
    ''' </summary>
    Private Sub RefreshCanvas(sender As Object, e As EventArgs) Handles GetMenuItem6.Click
        GetPictureBox1().Invalidate()
    End Sub
#End Region


#Region "Grid"
    ''' <summary>
    ''' Rounds a coordinate to a multiple of the DrawGeneral_SnapSize setting through
    ''' NumberFormatter.RoundToMultiple.
    ''' </summary>
    Private Function SnapValueToGrid(ByVal Value As Double) As Double
        Return NumberFormatter.RoundToMultiple(Value, CDbl(My.Settings.DrawGeneral_SnapSize))
    End Function

    ''' <summary>
    ''' Body loads need at least one material and one section, checked in that order, so with
    ''' neither present the materials warning is shown.
    ''' </summary>
    Private Sub ShowBodyLoads(sender As Object, e As EventArgs) Handles MenuItem11.Click, ToolButton11.Click
        If ModelAndAnalysis.Model.NumMATERIALS < 1 Then
            StatusNotifier.ShowNotification(GetLabel1(), _
                            "There are no Materials specified in the current model. " & vbCrLf & _
                            "You must create one or more Materials before you can specify Section properties.", _
                            StatusNotifier.NotificationKind.Warning, 4)
            Exit Sub
        ElseIf ModelAndAnalysis.Model.NumSECTIONS < 1 Then
            StatusNotifier.ShowNotification(GetLabel1(), _
                            "1There are no Sections specified in the current model. " & vbCrLf & _
                            "You must create one or more Sections before you can specify Section properties.", _
                            StatusNotifier.NotificationKind.Warning, 4)
            Exit Sub
        End If

        AppState.ExportSettings = AppState.ExportOptions.WholeModel
        My.Forms.frmBodyLoads.ShowDialog()
    End Sub


#End Region

#Region "Image"
    ''' <summary>
    ''' Saves the current view as an image file chosen through a save dialog, with the image format
    ''' picked from the file's extension.
    ''' </summary>
    Private Sub SaveImageAs(sender As Object, e As EventArgs) Handles MenuItem06.Click, ToolButton04.Click
        Dim ImageFilePath As String
        Dim NewSaveFileDialog As New SaveFileDialog

        Try
            With NewSaveFileDialog
                'Set up the defaults for the dialog
                .DefaultExt = StringTable.GetString(-1870144464)
                .Filter = StringTable.GetString(-1870144060)
                .Title = "Save Image Of Current View"

                'Set up the presumed file name
                Dim ImageFileNameAbbreviation As String = String.Empty
                Dim TempFileExtension As String
                Dim DefaultImageFilePath As String = String.Empty

                ' The suggested name is the model file's name without extension, plus a space and
                ' a view label. A model file named frame1 shown as the moment diagram gives
                ' "frame1 MomentChart"; with no file path the name is just the label.
                If AppState.FilePath <> String.Empty Then
                    DefaultImageFilePath = Path.GetFileNameWithoutExtension(AppState.FilePath) & " "
                Else
                    DefaultImageFilePath = String.Empty
                End If
                Select Case AppState.ExportSettings
                    Case AppState.ExportOptions.WholeModel : ImageFileNameAbbreviation = "Image"
                    Case AppState.ExportOptions.AxialForce : ImageFileNameAbbreviation = "AxialChart"
                    Case AppState.ExportOptions.ShearForce : ImageFileNameAbbreviation = "ShearChart"
                    Case AppState.ExportOptions.BendingMoment : ImageFileNameAbbreviation = "MomentChart"
                    Case AppState.ExportOptions.DeformedStructure : ImageFileNameAbbreviation = "Deformed"
                    Case AppState.ExportOptions.Ruler : ImageFileNameAbbreviation = "RulerChart"
                End Select

                .FileName = DefaultImageFilePath & ImageFileNameAbbreviation

                ' Cancelling, or confirming with an empty name, exits before anything is drawn, so
                ' on that path there is no drawing surface to dispose.
                If NewSaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK _
                           AndAlso .FileName.Length > 0 Then
                    'set new  filename
                    ImageFilePath = .FileName
                Else
                    Exit Sub
                End If

                'Save a copy of the current Drawing in the File System
                ' Drawn after the dialog closes: a repaint while it was open frees the canvas frame.
                ModelRenderer.CreateFrameBuffer(GetPictureBox1(), AppState.View, AppState.ExportSettings)
                TempFileExtension = Path.GetExtension(ImageFilePath)
                ' The format is chosen by comparing the extension with strings from StringTable,
                ' and two of the cases accept two extensions each. An extension that matches none
                ' has the PNG case's extension appended and is saved as PNG.
                Select Case TempFileExtension
                    Case StringTable.GetString(-1870144246), StringTable.GetString(-1870144225)
                        AppState.DrawBitmap.Save(ImageFilePath, Imaging.ImageFormat.Jpeg)
                    Case StringTable.GetString(-1870144221)
                        AppState.DrawBitmap.Save(ImageFilePath, Imaging.ImageFormat.Png)
                    Case StringTable.GetString(-1870144216)
                        AppState.DrawBitmap.Save(ImageFilePath, Imaging.ImageFormat.Bmp)
                    Case StringTable.GetString(-1870144195)
                        AppState.DrawBitmap.Save(ImageFilePath, Imaging.ImageFormat.Gif)
                    Case StringTable.GetString(-1870144830), StringTable.GetString(-1870144809)
                        AppState.DrawBitmap.Save(ImageFilePath, Imaging.ImageFormat.Tiff)
                    Case Else
                        ImageFilePath = ImageFilePath & StringTable.GetString(-1870144221)

                        AppState.DrawBitmap.Save(ImageFilePath, Imaging.ImageFormat.Png)
                End Select
            End With

            ' Reached only when the save succeeded. An exception jumps to the Catch below, which
            ' reports it in a message box.
            AppState.DrawSurface.Dispose()

        Catch ex As Exception
            MsgBox("Error during Save operation: " & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

#End Region

#Region "Toolbox"
    ''' <summary>
    ''' Switches between ModelMode and IdleMode. From any other display mode it enters ModelMode,
    ''' using the cursor loaded from the embedded resource QuickInputShape.cur alongside this form's
    ''' type, and shows a notification. From ModelMode it returns to IdleMode with the cross cursor.
    ''' </summary>
    Private Sub ToggleCursorMode(sender As Object, e As EventArgs) Handles GetMenuItem8.Click, GetToolButton3.Click
        If AppState.DisplaySettings <> AppState.DisplayOptions.ModelMode Then
            AppState.DisplaySettings = AppState.DisplayOptions.ModelMode

            GetPictureBox1().Cursor = New Cursor(Me.GetType(), "QuickInputShape.cur")
            StatusNotifier.ShowNotification(GetLabel1(), StringTable.GetString(-1870144878), StatusNotifier.NotificationKind.Information, 4)
        Else
            AppState.DisplaySettings = AppState.DisplayOptions.IdleMode
            GetPictureBox1().Cursor = Cursors.Cross
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Opens the nodes table for the node held in _hoveredNodeIndex, handed over through
    ''' AppState.TableStartNode before the dialog is created.
    ''' </summary>
    Private Sub EditSelectedNode(sender As Object, e As EventArgs) Handles ExitMenuItem.Click, EditMenuItem.Click, UndoMenuItem.Click
        AppState.TableStartNode = _hoveredNodeIndex
        Call New frmModelTable(frmModelTable.TableKind.Nodes).ShowDialog()
    End Sub

    ''' <summary>
    ''' Removes the hovered node, redraws the picture and hides the status notification.
    ''' </summary>
    Private Sub RemoveSelectedNode(sender As Object, e As EventArgs)
        ModelAndAnalysis.Model.RemoveNode(_hoveredNodeIndex, False)

        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
        StatusNotifier.HideNotification()
    End Sub

    ''' <summary>
    ''' Opens the nodal loads table for the hovered node, passed through AppState.TableStartNode.
    ''' </summary>
    Private Sub EditSelectedNodalLoad(sender As Object, e As EventArgs) Handles SaveAsMenuItem.Click
        AppState.TableStartNode = _hoveredNodeIndex
        Call New frmModelTable(frmModelTable.TableKind.NodalLoads).ShowDialog()
    End Sub

    ''' <summary>
    ''' Clears only the loads of the hovered node, leaving the node itself in place, then redraws.
    ''' </summary>
    Private Sub RemoveSelectedNodalLoad(sender As Object, e As EventArgs)
        ModelAndAnalysis.Model.ClearNodalLoad(_hoveredNodeIndex)

        ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
        StatusNotifier.HideNotification()
    End Sub

    ''' <summary>
    ''' Element commands use _nearestElementIndex, and the edit commands hand it over through
    ''' AppState.TableStartElement.
    ''' </summary>
    Private Sub EditSelectedElement(sender As Object, e As EventArgs) Handles ZoomMenuItem.Click, AboutMenuItem.Click
        AppState.TableStartElement = _nearestElementIndex
        Call New frmModelTable(frmModelTable.TableKind.Elements).ShowDialog()
    End Sub

    ''' <summary>
    ''' Reverses the nearest element. Like the other element commands, it refreshes through
    ''' StatusNotifier.UpdateDrawing instead of RenderPicture.
    ''' </summary>
    Private Sub ReverseSelectedElement(sender As Object, e As EventArgs) Handles ViewMenuItem.Click
        ModelAndAnalysis.Model.ReverseElement(_nearestElementIndex)

        StatusNotifier.UpdateDrawing()
        StatusNotifier.HideNotification()
    End Sub

    ''' <summary>
    ''' Removes the nearest element itself; RemoveSelectedElementLoad clears only that element's
    ''' loads.
    ''' </summary>
    Private Sub DeleteSelectedElement(sender As Object, e As EventArgs) Handles FitMenuItem.Click
        ModelAndAnalysis.Model.RemoveElement(_nearestElementIndex)

        StatusNotifier.UpdateDrawing()
        StatusNotifier.HideNotification()
    End Sub

    Private Sub EditSelectedElementLoad(sender As Object, e As EventArgs) Handles GridMenuItem.Click
        AppState.TableStartElement = _nearestElementIndex
        Call New frmModelTable(frmModelTable.TableKind.ElementLoads).ShowDialog()
    End Sub

    Private Sub RemoveSelectedElementLoad(sender As Object, e As EventArgs) Handles HelpMenuItem.Click
        ModelAndAnalysis.Model.ClearElementalLoad(_nearestElementIndex)

        StatusNotifier.UpdateDrawing()
        StatusNotifier.HideNotification()
    End Sub

End Class
