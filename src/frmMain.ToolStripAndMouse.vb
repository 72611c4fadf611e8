' Keeps the main form's toolbar and menu in step with the model, and turns mouse input on the
' drawing canvas into view changes and model edits. SetToolStripItems reads counts, the Analyzed
' flag and the undo history from ModelAndAnalysis and AppState, and enables or disables items to
' match. The canvas handlers share form fields: the hover flags, the hovered node and nearest
' element indices, and the drag and pan start values. HandleCanvasMouseDown reads these, fills the
' context menu, may add a node to the model, and ends by calling SetToolStripItems so the toolbar
' reflects the new node count.
Option Strict On

Partial Public Class frmMain
    Inherits Form

#Region "Global Variable Declaration"

#End Region

    ''' <summary>
    ''' Rebuilds the enabled state and tooltips of each listed toolbar button and menu item from the
    ''' current model, so it must be called again after any change to the model or the history. Each
    ''' group below depends on one condition only, so the order of the blocks does not matter.
    ''' </summary>
    Public Sub SetToolStripItems()

        ' Item 12 needs both counts above zero. For example, three materials and no sections still
        ' disable it.
        If ModelAndAnalysis.Model.NumMATERIALS = 0 OrElse ModelAndAnalysis.Model.NumSECTIONS = 0 Then
            ToolButton12().Enabled = False
            ToolButton12().ToolTipText = StringTable.GetString(-1870191085)
            MenuItem12().Enabled = False
        Else
            ToolButton12().Enabled = True
            ToolButton12().ToolTipText = "Define materials and sections"
            MenuItem12().Enabled = True
        End If

        ' Buttons 13 and 20 and menus 13 and 15 all depend on the node count alone, so the first
        ' node added from the canvas turns them all on together.
        If ModelAndAnalysis.Model.GetNodeCount() = 0 Then
            ToolButton13().Enabled = False
            ToolButton13().ToolTipText = StringTable.GetString(-1870190602)
            MenuItem13().Enabled = False
            ToolButton20().Enabled = False
            MenuItem15().Enabled = False
            ToolButton20().ToolTipText = StringTable.GetString(-1870190662)
        Else
            ToolButton13().Enabled = True
            MenuItem13().Enabled = True
            ToolButton13().ToolTipText = "Define nodes, elements and spring"
            ToolButton20().Enabled = True
            MenuItem15().Enabled = True
            ToolButton20().ToolTipText = StringTable.GetString(-1870194184)
        End If

        ' Constraint placement depends on the element count rather than the node count, so a model
        ' with nodes but no elements keeps button 14 and menu 14 off.
        If ModelAndAnalysis.Model.NumELEMENTS = 0 Then
            ToolButton14().Enabled = False
            MenuItem14().Enabled = False
            ToolButton14().ToolTipText = "Place constraint can only be applied after the model contains at least one element"
        Else
            ToolButton14().Enabled = True
            MenuItem14().Enabled = True
            ToolButton14().ToolTipText = "Place constraints"
        End If

        ' A single Analyzed flag drives these six buttons and six menu items together, so an
        ' unanalyzed model disables every one of them at once.
        ToolButton18().Enabled = ModelAndAnalysis.Model.Analyzed
        ToolButton17().Enabled = ModelAndAnalysis.Model.Analyzed
        ToolButton16().Enabled = ModelAndAnalysis.Model.Analyzed
        ToolButton19().Enabled = ModelAndAnalysis.Model.Analyzed
        GetToolButton4().Enabled = ModelAndAnalysis.Model.Analyzed
        ToolButton21().Enabled = ModelAndAnalysis.Model.Analyzed
        MenuItem20().Enabled = ModelAndAnalysis.Model.Analyzed
        MenuItem19().Enabled = ModelAndAnalysis.Model.Analyzed
        MenuItem18().Enabled = ModelAndAnalysis.Model.Analyzed
        MenuItem21().Enabled = ModelAndAnalysis.Model.Analyzed
        GetMenuItem12().Enabled = ModelAndAnalysis.Model.Analyzed
        GetMenuItem10().Enabled = ModelAndAnalysis.Model.Analyzed

        ' The tooltips switch with the same flag as the Enabled states above, so a disabled button
        ' shows the text for the unanalyzed case.
        If ModelAndAnalysis.Model.Analyzed Then
            ToolButton18().ToolTipText = "Create a new load combination"
            ToolButton17().ToolTipText = "Run analysis"
            ToolButton16().ToolTipText = "Edit analysis case settings"
            ToolButton19().ToolTipText = "Delete selected analysis case"
            GetToolButton4().ToolTipText = "Delete selected load combination"
            ToolButton21().ToolTipText = StringTable.GetString(-1870193118)
        Else
            ToolButton18().ToolTipText = StringTable.GetString(-1870191396)
            ToolButton17().ToolTipText = StringTable.GetString(-1870191455)
            ToolButton16().ToolTipText = StringTable.GetString(-1870191498)
            ToolButton19().ToolTipText = StringTable.GetString(-1870191560)
            GetToolButton4().ToolTipText = StringTable.GetString(-1870191227)
            ToolButton21().ToolTipText = StringTable.GetString(-1870191284)
        End If

        'History Record
        If AppState.HistoryIndex >= 1 Then
            ' Stepping back needs HistoryIndex to be at least 1.
            GetToolButton1().Enabled = True
        Else
            GetToolButton1().Enabled = False
        End If
        ' Stepping forward needs HistoryIndex below the last index of AppState.Models. At that index
        ' the button is off.
        If AppState.HistoryIndex < UBound(AppState.Models) Then
            ' For example, with four stored models (UBound 3) and HistoryIndex 3, stepping back is
            ' on and stepping forward is off. At index 0 it is the other way round.
            GetToolButton2().Enabled = True
        Else
            GetToolButton2().Enabled = False
        End If
        'End history Record

    End Sub

#Region "Mouse Selection"

    Private Sub HandleGiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles GetPictureBox1.GiveFeedback
    End Sub

    ''' <summary>
    ''' The canvas takes keyboard focus on mouse entry only after the form has been activated at
    ''' least once, because _canvasHovered is set only in HandleFormActivated and is never cleared
    ''' in this file.
    ''' </summary>
    Private Sub HandleCanvasEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetPictureBox1.MouseEnter
        If _canvasHovered Then
            GetPictureBox1().Focus()
            _canvasFocused = True
        End If
    End Sub

    ''' <summary>
    ''' Clearing _canvasFocused makes HandleCanvasMouseWheel skip zooming while the pointer is off
    ''' the canvas.
    ''' </summary>
    Private Sub HandleCanvasLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetPictureBox1.MouseLeave
        _canvasFocused = False
    End Sub

    ''' <summary>
    ''' Zooms about the cursor. It takes the world point under the mouse, scales the view, then
    ''' moves the origin by how far that point has drifted on screen. The cursor position is still
    ''' reported in the status whether or not the zoom happened.
    ''' </summary>
    Private Sub HandleCanvasMouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GetPictureBox1.MouseWheel
        Dim ScreenX As Integer = e.X
        Dim ScreenY As Integer = e.Y
        Dim DrawingWindowCursor As Cursor

        DrawingWindowCursor = GetPictureBox1().Cursor
        ' The temporary cursor is shown only while this handler runs. The picture box's own cursor
        ' is saved first and put back at the end.
        Dim TempCursor As Cursor = New Cursor(Me.GetType(), StringTable.GetString(-1870191901))
        GetPictureBox1().Cursor = TempCursor

        If _canvasFocused Then
            Dim TempX As Double = CanvasDrawing.ToWorldUnits(ScreenX, AppState.View.Transform)
            Dim TempY As Double = CanvasDrawing.ToWorldY(ScreenY, AppState.View.Transform, GetPictureBox1().Height)

            ' Each wheel notch scales the view by a factor. For example, a Delta of 120 gives 1 +
            ' 120 × 0.0015 = 1.18, and -120 gives 0.82. A very large negative Delta would make the
            ' factor zero or negative, which is left to ClampViewState to handle.
            AppState.View.Transform.Scale = AppState.View.Transform.Scale * (1 + e.Delta * 0.0015F)

            ' The clamp runs before the point is projected back, so the origin shift below uses
            ' the scale the clamp actually kept, not the raw product.
            Call ModelRenderer.ClampViewState(AppState.View)

            ' These are the screen coordinates of the same world point under the new scale. Their
            ' difference from the original mouse position is the drift that the origin takes up.
            Dim NewTempX As Double = CanvasDrawing.ToDeviceUnits(TempX, AppState.View.Transform)
            Dim NewTempY As Double = CanvasDrawing.ToDeviceY(TempY, AppState.View.Transform, GetPictureBox1().Height)

            ' CInt rounds the shifted origin to whole pixels, so a zoom can leave the point up to
            ' half a pixel away from the cursor.
            AppState.View.Transform.OriginX = CInt(AppState.View.Transform.OriginX + (NewTempX - ScreenX))
            AppState.View.Transform.OriginY = CInt(AppState.View.Transform.OriginY + (NewTempY - ScreenY))

            Call ModelRenderer.RenderPicture(GetPictureBox1(), AppState.View, AppState.ExportSettings)
        End If

        Call StatusNotifier.UpdateMousePosition()

        ' The saved cursor is restored before the temporary one is disposed, so the picture box
        ' never holds a disposed cursor.
        GetPictureBox1().Cursor = DrawingWindowCursor
        TempCursor.Dispose()

    End Sub

    Private Sub HandleFormActivated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        _canvasHovered = True
    End Sub

    ''' <summary>
    ''' Each click moves the hovered node through a fixed cycle of eight constraint combinations:
    ''' none, DX, DY, DX+DY, DX+DY+RZ, RZ, DX+RZ, DY+RZ, then back to none.
    ''' </summary>
    Private Sub HandleConstraintClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveMenuItem.Click
        ' This does nothing unless a node is under the cursor. Constraint is indexed with
        ' _hoveredNodeIndex - 1, so the node number is 1-based and must be at least 1.
        If Not _nodeHovered Then
            Exit Sub
        End If

        ' Exactly one branch matches, because the eight conditions together cover all combinations
        ' of the three flags.
        If Not ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DXCon AndAlso Not ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DYCon AndAlso Not ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).RZCon Then
            ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DXCon = True
        ElseIf ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DXCon AndAlso Not ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DYCon AndAlso Not ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).RZCon Then
            ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DXCon = False
            ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DYCon = True
        ElseIf Not ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DXCon AndAlso ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DYCon AndAlso Not ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).RZCon Then
            ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DXCon = True
            ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).RZCon = False
        ElseIf ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DXCon AndAlso ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DYCon AndAlso Not ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).RZCon Then
            ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).RZCon = True
        ElseIf ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DXCon AndAlso ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DYCon AndAlso ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).RZCon Then
            ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DXCon = False
            ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DYCon = False
        ElseIf Not ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DXCon AndAlso Not ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DYCon AndAlso ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).RZCon Then
            ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DXCon = True
        ElseIf ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DXCon AndAlso Not ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DYCon AndAlso ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).RZCon Then
            ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DXCon = False
            ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DYCon = True
        ElseIf Not ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DXCon AndAlso ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DYCon AndAlso ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).RZCon Then
            ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).DYCon = False
            ModelAndAnalysis.Model.Constraint(_hoveredNodeIndex - 1).RZCon = False
        End If

        ' The drawing is refreshed after the change, but SetToolStripItems is not called here.
        Call StatusNotifier.UpdateDrawing()
    End Sub

    ''' <summary>
    ''' Runs for every button press on the canvas. It records the press position, chooses and fills
    ''' the context menu, and then either starts a pan or, when drawing geometry, starts a node drag
    ''' or creates a new node.
    ''' </summary>
    Private Sub HandleCanvasMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GetPictureBox1.MouseDown

        Dim ScreenX As Integer = e.X
        Dim ScreenY As Integer = e.Y
        Dim UserX As Double = CanvasDrawing.ToWorldUnits(ScreenX, AppState.View.Transform)
        Dim UserY As Double = CanvasDrawing.ToWorldY(ScreenY, AppState.View.Transform, GetPictureBox1().Height)

        ' The raw screen press point is kept for every button, including the pan and zoom-window
        ' cases that return early.
        _dragStartX = ScreenX
        _dragStartY = ScreenY

        ' A middle double-click animates the view. Because it also counts as a middle press, the
        ' code goes on to set the pan cursor and store the pan start values below.
        If (e.Button = Windows.Forms.MouseButtons.Middle AndAlso e.Clicks = 2) Then

            Call ModelRenderer.AnimateTransition(GetPictureBox1(), AppState.View, True, True, AppState.ExportSettings)

        End If

        If e.Button = Windows.Forms.MouseButtons.Middle OrElse (e.Button = Windows.Forms.MouseButtons.Left AndAlso AppState.DisplaySettings = AppState.DisplayOptions.Pan) Then
            'Cursor for DrawingWindow
            GetPictureBox1().Cursor = New Cursor(Me.GetType(), StringTable.GetString(-1870191884))
        End If

        ' The view-mode menu replaces the editing menu in Pan, Zoom and ZoomWindow modes. In every
        ' other mode, the editing menu with its node and element items is attached instead.
        If AppState.DisplaySettings = AppState.DisplayOptions.Pan OrElse AppState.DisplaySettings = AppState.DisplayOptions.Zoom OrElse AppState.DisplaySettings = AppState.DisplayOptions.ZoomWindow Then
            GetPictureBox1().ContextMenuStrip = GetContextMenu2()
        Else
            GetPictureBox1().ContextMenuStrip = GetContextMenu1()
        End If

        ' The node items appear only in Draw mode with the Geometry export setting and a hovered
        ' node. The node number is 1-based, so it is shown as it is but used minus one when
        ' indexing the Node arrays.
        If _nodeHovered AndAlso AppState.DisplaySettings = AppState.DisplayOptions.Draw AndAlso AppState.ExportSettings = AppState.ExportOptions.Geometry Then
            SaveMenuItem().Visible = True
            SaveAsMenuItem().Visible = True
            ExitMenuItem().Visible = True
            EditMenuItem().Visible = True
            UndoMenuItem().Visible = True
            ' The delete-spring item is shown only for a node that already has a spring. The
            ' attach-or-modify text two blocks below follows the same test.
            If ModelAndAnalysis.Model.IsNodeSprung(_hoveredNodeIndex) Then
                RedoMenuItem().Visible = True
            Else
                RedoMenuItem().Visible = False
            End If

            SaveMenuItem().Text = StringTable.GetString(-1870191994) & _hoveredNodeIndex
            SaveAsMenuItem().Text = StringTable.GetString(-1870191994) & _hoveredNodeIndex & "..."
            ExitMenuItem().Text = "Change position of node#" & _hoveredNodeIndex
            EditMenuItem().Text = "Modify spring attached to node# " & _hoveredNodeIndex
            If ModelAndAnalysis.Model.IsNodeSprung(_hoveredNodeIndex) Then
                UndoMenuItem().Text = "Modify spring attached to node# " & _hoveredNodeIndex & "..."
                RedoMenuItem().Text = "Delete spring attached to node# " & _hoveredNodeIndex
            Else
                UndoMenuItem().Text = "Attach a spring to node# " & _hoveredNodeIndex
            End If
        Else
            SaveMenuItem().Visible = False
            SaveAsMenuItem().Visible = False
            ExitMenuItem().Visible = False
            EditMenuItem().Visible = False
            UndoMenuItem().Visible = False
            RedoMenuItem().Visible = False
        End If

        'Edge element
        If _elementSelected AndAlso AppState.DisplaySettings = AppState.DisplayOptions.Draw AndAlso AppState.ExportSettings = AppState.ExportOptions.Geometry Then
            ViewMenuItem().Visible = True
            ZoomMenuItem().Visible = True
            FitMenuItem().Visible = True
            GridMenuItem().Visible = True
            HelpMenuItem().Visible = True
            AboutMenuItem().Visible = True
            ' A pin connection on the nearest element decides two things: whether UpdateMenuItem
            ' shows, and which caption AboutMenuItem gets.
            If ElementHasPinConnection(_nearestElementIndex) Then
                UpdateMenuItem().Visible = True
            Else
                UpdateMenuItem().Visible = False
            End If

            ViewMenuItem().Text = "Element # " & _nearestElementIndex
            ZoomMenuItem().Text = "Element # " & _nearestElementIndex & "..."
            FitMenuItem().Text = StringTable.GetString(-1870192125) & _nearestElementIndex
            GridMenuItem().Text = StringTable.GetString(-1870192099) & _nearestElementIndex
            HelpMenuItem().Text = StringTable.GetString(-1870192066) & _nearestElementIndex
            If ElementHasPinConnection(_nearestElementIndex) Then
                AboutMenuItem().Text = StringTable.GetString(-1870192066) & _nearestElementIndex & "..."
                UpdateMenuItem().Text = StringTable.GetString(-1870191658) & _nearestElementIndex
            Else
                AboutMenuItem().Text = StringTable.GetString(-1870191625) & _nearestElementIndex
            End If
        Else
            ViewMenuItem().Visible = False
            ZoomMenuItem().Visible = False
            FitMenuItem().Visible = False
            GridMenuItem().Visible = False
            HelpMenuItem().Visible = False
            AboutMenuItem().Visible = False
            UpdateMenuItem().Visible = False
        End If

        ' The separator is needed only when both the node group and the element group are visible.
        If _nodeHovered AndAlso _elementSelected AndAlso AppState.DisplaySettings = AppState.DisplayOptions.Draw AndAlso AppState.ExportSettings = AppState.ExportOptions.Geometry Then
            MenuSeparator().Visible = True
        Else
            MenuSeparator().Visible = False
        End If

        ' When nothing is under the cursor, the editing menu is disabled. It stays attached if it
        ' was chosen above.
        If Not _nodeHovered AndAlso Not _elementSelected Then
            GetContextMenu1().Enabled = False
        Else
            GetContextMenu1().Enabled = True
        End If

        '------------------------------LEFT BUTTON DOWN-------------------------

        If e.Button = Windows.Forms.MouseButtons.Left AndAlso AppState.DisplaySettings = AppState.DisplayOptions.ZoomWindow Then
            ' Only a left press in ZoomWindow mode starts a window drag. A right press in that
            ' mode leaves _dragging unchanged.
            _dragging = True
        End If

        If ((e.Button = Windows.Forms.MouseButtons.Middle) OrElse (e.Button = Windows.Forms.MouseButtons.Left AndAlso AppState.DisplaySettings = AppState.DisplayOptions.Pan)) Then
            ' The pan start is stored as the origin plus the cursor position. The early exit then
            ' skips snapping, node creation and the SetToolStripItems call at the end of this
            ' handler.
            _panStartX = AppState.View.Transform.OriginX + ScreenX
            _panStartY = AppState.View.Transform.OriginY + ScreenY
            Exit Sub
        End If

        'Snapping
        Dim SnapUserX As Double
        Dim SnapUserY As Double
        ' SnapUserX and SnapUserY keep their default 0 when snapping is off, but they are read
        ' only in the snap branch below, so that default is never used.
        If My.Settings().DrawGeneral_SnapModeOption Then
            SnapUserX = SnapValueToGrid(UserX)
            SnapUserY = SnapValueToGrid(UserY)
        End If
        'End Snapping

        ' If the Left mouse button was clicked ...
        If (e.Button = Windows.Forms.MouseButtons.Left) AndAlso (AppState.DisplaySettings = AppState.DisplayOptions.Draw) AndAlso (AppState.ExportSettings = AppState.ExportOptions.Geometry) Then

            ' The drag becomes active for any left press in Draw mode, whether it starts on an
            ' existing node or on a new one.
            _dragActive = True

            If _nodeHovered Then
                ' When starting on an existing node, the drag origin is the node's own position
                ' projected to the screen, not the click point. A press slightly off the node
                ' therefore does not make it jump.
                _dragStartX2 = CInt(Fix(CanvasDrawing.ToDeviceUnits(ModelAndAnalysis.Model.Node(_hoveredNodeIndex - 1).X, AppState.View.Transform)))
                _dragStartY2 = CInt(Fix(CanvasDrawing.ToDeviceY(ModelAndAnalysis.Model.Node(_hoveredNodeIndex - 1).Y, AppState.View.Transform, GetPictureBox1().Height)))

                _dragStartModelX = ModelAndAnalysis.Model.Node(_hoveredNodeIndex - 1).X
                _dragStartModelY = ModelAndAnalysis.Model.Node(_hoveredNodeIndex - 1).Y

                ' _createdNewNode tells the later handlers whether the dragged node already
                ' existed or was just added by this press.
                _pressedNodeIndex = _hoveredNodeIndex
                _createdNewNode = False
            Else
                If My.Settings().DrawGeneral_SnapModeOption Then
                    ' In snap mode, the screen start comes from _gridSnapX and _gridSnapY, which
                    ' are set outside this handler. The model start uses the snapped world values,
                    ' so the new node sits on the grid.
                    _dragStartX2 = _gridSnapX
                    _dragStartY2 = _gridSnapY
                    _dragStartModelX = SnapUserX
                    _dragStartModelY = SnapUserY
                    'Node
                    ModelAndAnalysis.Model.AddNode(SnapUserX, SnapUserY)
                    ' After AddNode, the node count equals the 1-based number of the node just
                    ' appended. For example, with four nodes before the press, the new node
                    ' becomes node 5.
                    _pressedNodeIndex = CInt(ModelAndAnalysis.Model.GetNodeCount())
                    _createdNewNode = True
                Else
                    _dragStartX2 = e.X
                    _dragStartY2 = e.Y
                    _dragStartModelX = UserX
                    _dragStartModelY = UserY
                    'Node
                    ModelAndAnalysis.Model.AddNode(UserX, UserY)
                    _pressedNodeIndex = CInt(ModelAndAnalysis.Model.GetNodeCount())
                    _createdNewNode = True
                End If
                Call StatusNotifier.UpdateDrawing()
            End If

            ' The invalidate runs for both the existing-node and the new-node cases, so the canvas
            ' repaints at the start of the drag.
            GetPictureBox1().Invalidate()
            ' Invalidate the drawing area and force a repaint ...
        End If

        ' This final call catches the first node added by this press, which enables the
        ' node-dependent toolbar and menu items. Pan presses return before reaching it.
        Call SetToolStripItems()

    End Sub

#End Region

End Class
