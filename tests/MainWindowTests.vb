Imports System.Reflection
Imports ZalroVio.ModelAndAnalysis

''' <summary>
''' The main window's own handlers on the window the program creates (not shown: Load would open
''' the test host's first argument as a model file), raised through the events they handle.
''' </summary>
Public Class MainWindowTests

    ''' <summary>File, New, then a material and a section as the model dialogs add them.</summary>
    Private Shared Function NewModelWithMaterialAndSection() As frmMain
        Dim form As frmMain = ZalroVio.My.Forms.frmMain
        Model.ClearModel()
        AppState.DisplaySettings = AppState.DisplayOptions.Draw
        form.MenuItem02.PerformClick()
        Model.AddMaterial("Steel", 7850, 210000000000.0)
        Model.AddSection("IPE 200", 0.00285, 0.0000194)
        StatusNotifier.UpdateDrawing()
        Return form
    End Function

    ''' <summary>Raises the canvas mouse event named (Move, Down, Up) at p.</summary>
    Private Shared Sub Mouse(form As frmMain, action As String, button As MouseButtons, p As Point)
        GetType(Control).GetMethod("OnMouse" & action, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form.GetPictureBox1, {New MouseEventArgs(button, 1, p.X, p.Y, 0)})
    End Sub

    ''' <summary>Hovers a, presses the left button, moves to b and releases it there.</summary>
    Private Shared Sub DrawLine(form As frmMain, a As Point, b As Point)
        Mouse(form, "Move", MouseButtons.None, a)
        Mouse(form, "Down", MouseButtons.Left, a)
        Mouse(form, "Move", MouseButtons.Left, b)
        Mouse(form, "Up", MouseButtons.Left, b)
    End Sub

    ''' <summary>Where node i (0-based) is on the canvas.</summary>
    Private Shared Function NodePoint(form As frmMain, i As Integer) As Point
        Dim t As AppState.ScaleTransform = AppState.View.Transform
        Return New Point(CInt(CanvasDrawing.ToDeviceUnits(Model.Node(i).X, t)), CInt(CanvasDrawing.ToDeviceY(Model.Node(i).Y, t, form.GetPictureBox1.Height)))
    End Function

    <Fact>
    Public Sub DrawingAnElementAddsItAndUndoStepsBack()
        Dim form As frmMain = NewModelWithMaterialAndSection()
        Try
            DrawLine(form, New Point(100, 100), New Point(220, 100))
            Assert.Equal(2, CInt(Model.GetNodeCount()))
            Assert.Equal(1, CInt(Model.NumELEMENTS))

            ' Pinned and roller ends under a downward load: a quarter along from I the value under
            ' the cursor in the shear view has the diagram's sign there, positive.
            Model.Constraint(0) = New ModelStructure.ConstraintStructure With {.DXCon = True, .DYCon = True}
            Model.Constraint(1) = New ModelStructure.ConstraintStructure With {.DYCon = True}
            Model.SetElementalLoad(1, 0, 0, -1000, -1000)
            form.ToolButton20.PerformClick()
            form.ToolButton17.PerformClick()
            Dim i As Point = NodePoint(form, 0), j As Point = NodePoint(form, 1)
            Mouse(form, "Move", MouseButtons.None, New Point((3 * i.X + j.X) \ 4, (3 * i.Y + j.Y) \ 4))
            Dim readOut As String = CStr(GetType(frmMain).GetField("_cursorValueText", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form))
            Assert.True(CDbl(readOut) > 0, readOut)
            ' The equilibrium view draws the hovered element's end forces, here with no axial force.
            AppState.ExportSettings = AppState.ExportOptions.EquilibriumCalculations
            Using canvas As New Bitmap(400, 300), g As Graphics = Graphics.FromImage(canvas)
                GetType(Control).GetMethod("OnPaint", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form.GetPictureBox1, {New PaintEventArgs(g, New Rectangle(0, 0, 400, 300))})
            End Using
            AppState.ExportSettings = AppState.ExportOptions.WholeModel

            form.GetToolButton1.PerformClick()
            Assert.Equal(1, CInt(Model.GetNodeCount()))
            Assert.Equal(0, CInt(Model.NumELEMENTS))
        Finally
            Model.ClearModel()
        End Try
    End Sub

    <Fact>
    Public Sub NodeMenuCyclesConstraintsAndElementMenuReversesAndDeletesElement()
        Dim form As frmMain = NewModelWithMaterialAndSection()
        Try
            DrawLine(form, New Point(100, 100), New Point(220, 100))
            Dim node As Point = NodePoint(form, 0)
            Mouse(form, "Move", MouseButtons.None, node)
            Mouse(form, "Down", MouseButtons.Right, node)
            form.SaveMenuItem.PerformClick()
            Assert.True(Model.Constraint(0).DXCon AndAlso Not Model.Constraint(0).DYCon AndAlso Not Model.Constraint(0).RZCon)
            form.SaveMenuItem.PerformClick()
            Assert.True(Not Model.Constraint(0).DXCon AndAlso Model.Constraint(0).DYCon AndAlso Not Model.Constraint(0).RZCon)

            Dim middle As New Point((node.X + NodePoint(form, 1).X) \ 2, (node.Y + NodePoint(form, 1).Y) \ 2)
            Mouse(form, "Move", MouseButtons.None, middle)
            Mouse(form, "Down", MouseButtons.Right, middle)
            ' Reversing keeps the load where it stood: the I-end value moves with node 1 to the J end.
            Model.SetElementalLoad(1, 0, 0, -1, -3)
            form.ViewMenuItem.PerformClick()
            Assert.Equal({2, 1}, {CInt(Model.Element(0).NodeI), CInt(Model.Element(0).NodeJ)})
            Assert.Equal({-3.0, -1.0}, {Model.ElementalLoad(0).fYi, Model.ElementalLoad(0).fYj})
            form.FitMenuItem.PerformClick()
            Assert.Equal(0, CInt(Model.NumELEMENTS))
            Assert.Equal(2, CInt(Model.GetNodeCount()))
        Finally
            Model.ClearModel()
        End Try
    End Sub

    <Fact>
    Public Sub ZoomToExtentsKeepsAUsableViewForOneNodeOrNodesAtOnePoint()
        Dim form As frmMain = NewModelWithMaterialAndSection()
        Try
            AppState.View.Results.SymbolSize = 2
            Model.AddNode(1, 1)
            form.ToolButton07.PerformClick()
            Assert.Equal(2.0, AppState.View.Results.SymbolSize)

            Model.AddNode(1, 1)
            Dim scale As Double = AppState.View.Transform.Scale
            ' Each render releases the frame before it.
            Dim frame As Bitmap = AppState.DrawBitmap
            form.ToolButton07.PerformClick()
            Assert.Equal(scale, AppState.View.Transform.Scale)
            Assert.Throws(Of ArgumentException)(Function() frame.Width)
        Finally
            Model.ClearModel()
        End Try
    End Sub

    <Fact>
    Public Sub GridCheckBoxOnGeneralTabChangesTheSetting()
        Dim form As frmMain = ZalroVio.My.Forms.frmMain
        Dim before As Boolean = ZalroVio.My.MySettings.Default.DrawGeneral_ShowGrid
        Try
            form.GetCheckBox2.Checked = before
            form.GetCheckBox2.Checked = Not before
            Assert.Equal(Not before, ZalroVio.My.MySettings.Default.DrawGeneral_ShowGrid)
        Finally
            form.GetCheckBox2.Checked = before
            ZalroVio.My.MySettings.Default.DrawGeneral_ShowGrid = before
        End Try
    End Sub

    <Fact>
    Public Sub ClosingWithUnsavedChangesAndCancelKeepsTheWindow()
        Dim form As frmMain = NewModelWithMaterialAndSection()
        Dim closing As New FormClosingEventArgs(CloseReason.UserClosing, False)
        ' Closing the save prompt (Yes/No/Cancel) answers Cancel, as its close box does.
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                        If f.Modal Then f.Close()
                                    Next
                                End Sub
        closer.Start()
        Try
            GetType(Form).GetMethod("OnFormClosing", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, {closing})
            Assert.True(closing.Cancel)
            Assert.False(form.IsDisposed)
        Finally
            closer.Stop()
            Model.ClearModel()
        End Try
    End Sub

End Class
