''' <summary>
''' Imports a DXF drawing into the shared model held in ModelAndAnalysis.Model, turning LINE
''' entities into two-node elements and LWPOLYLINE entities into single nodes. The browse handler
''' does all the work. It may first clear the model, then walks the file as group-code/value line
''' pairs and matches each point against existing nodes by exact X and Y. Afterwards it redraws the
''' main window's picture box and resets the view history in AppState. Check boxes on the form
''' decide which entity types are read, whether points off Z = 0 are skipped, and whether the redraw
''' is animated.
''' </summary>
Public Class FrmImportDXF
    Private Sub FrmImportDXF_FormClosing(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.FormClosingEventArgs) _
    Handles Me.FormClosing
        ' Disposing on close means this form instance cannot be shown again, so a fresh instance
        ' is needed for another import.
        Me.Dispose()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        ' Ends the dialog by releasing the form directly, with the model left untouched.
        Me.Dispose()
    End Sub

    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        Dim ofDXF As New OpenFileDialog
        ofDXF.DefaultExt = "*.DXF"
        ' The filter shows only .dxf files in the dialog.
        ofDXF.Filter = "Data Exchange Format (*.DXF)|*.dxf"
        ofDXF.Title = "Import DXF Model"
        Dim filePath As String
        If ofDXF.ShowDialog() = DialogResult.OK Then
            ' An OK result with an empty name does nothing at all.
            If ofDXF.FileName.Length > 0 Then
                filePath = ofDXF.FileName
                Try
                    ' The model is cleared before the file is opened, so if opening or parsing
                    ' fails afterwards the model stays empty or only partly filled.
                    If LineCheckBox.Checked = True Then
                        'New Model
                        ModelAndAnalysis.Model.SetNodeCount(0)
                        ' Node count goes through its setter while the element count is a plain
                        ' field; with both at zero, AddNode numbering starts again at 1.
                        ModelAndAnalysis.Model.NumELEMENTS = 0
                        ModelAndAnalysis.Model.Node = Nothing
                        ModelAndAnalysis.Model.Element = Nothing
                        ModelAndAnalysis.Model.Constraint = Nothing
                        ModelAndAnalysis.Model.NodalLoad = Nothing
                        ModelAndAnalysis.Model.ElementalLoad = Nothing
                        ModelAndAnalysis.Model.Spring = Nothing
                    End If

                    Using objReader As New System.IO.StreamReader(filePath)
                        Dim strline As String = String.Empty
                        Dim stritem As String = String.Empty
                        Dim tmpX, tmpY, tmpZ, tmpXlast, tmpYlast, tmpZlast As Double
                        Dim i As Integer
                        ' The file is read as pairs of lines: a group code, then its value. The
                        ' loop reads through all sections and stops at EOF or the end of the file.
                        Do While strline IsNot Nothing AndAlso stritem <> "EOF"
                            ' Each pass consumes exactly two lines, so if the pairs fall out of
                            ' step, CDbl below meets a name such as LINE and throws into the
                            ' Catch.
                            strline = objReader.ReadLine()
                            stritem = objReader.ReadLine()

                            ' Group code 0 starts an entity; in this branch only LINE is handled,
                            ' and every other entity's pairs are read and dropped by the outer
                            ' loop.
                            If PolylineCheckBox.Checked = True AndAlso CDbl(strline) = 0 AndAlso stritem = "LINE" Then
                                ' Pairs are consumed up to the second point's Z (code 31); any
                                ' codes after it are read by the outer loop and ignored until the
                                ' next code 0.
                                Do Until strline Is Nothing OrElse CDbl(strline) = 31
                                    strline = objReader.ReadLine()
                                    stritem = objReader.ReadLine()

                                    ' Val rather than CDbl here: a non-numeric code reads as 0 and
                                    ' matches no case instead of throwing.
                                    Select Case Val(strline)
                                        Case 10
                                            ' These coordinates keep their values between
                                            ' entities, so a code missing from one LINE reuses the
                                            ' previous entity's value.
                                            tmpX = Val(stritem)
                                        Case 20
                                            tmpY = Val(stritem)
                                        Case 30
                                            tmpZ = Val(stritem)

                                        Case 11
                                            tmpXlast = Val(stritem)
                                        Case 21
                                            tmpYlast = Val(stritem)
                                        Case 31
                                            tmpZlast = Val(stritem)
                                    End Select
                                Loop

                                ' With the box ticked, only lines with both ends at Z = 0 go on; a
                                ' line (0,0,0)-(1,0,2) is skipped by Continue Do. Unticked, Z is
                                ' read but nodes are placed at X, Y only.
                                If BlockCheckBox.Checked = True AndAlso tmpZ = 0 AndAlso tmpZlast = 0 Then
                                    'Must be 2 dimensional
                                ElseIf BlockCheckBox.Checked Then
                                    Continue Do
                                End If

                                'All Coordinates is taken from DXF file is reading from file
                                Dim HasNode1, HasNode2 As Integer
                                HasNode1 = 0

                                ' Node numbers are 1-based while the Node array is 0-based, hence
                                ' Node(i - 1). Matching uses exact Double equality, so 1.0 and
                                ' 1.0000001 become separate nodes.
                                For i = 1 To ModelAndAnalysis.Model.GetNodeCount()
                                    If ModelAndAnalysis.Model.Node(i - 1).X = tmpX AndAlso ModelAndAnalysis.Model.Node(i - 1).Y = tmpY Then
                                        HasNode1 = i
                                        Exit For
                                    End If
                                Next
                                HasNode2 = 0
                                For i = 1 To ModelAndAnalysis.Model.GetNodeCount()
                                    If ModelAndAnalysis.Model.Node(i - 1).X = tmpXlast AndAlso ModelAndAnalysis.Model.Node(i - 1).Y = tmpYlast Then
                                        HasNode2 = i
                                        Exit For
                                    End If
                                Next
                                ' A new node's number is the count right after AddNode. Example:
                                ' nodes (0,0) and (5,0) exist and the line runs (5,0)-(5,3);
                                ' HasNode1 = 2, HasNode2 = 0, so (5,3) becomes node 3 and the
                                ' element joins nodes 2 and 3.
                                If HasNode1 = 0 AndAlso HasNode2 = 0 Then
                                    ModelAndAnalysis.Model.AddNode(tmpX, tmpY)
                                    HasNode1 = ModelAndAnalysis.Model.GetNodeCount()
                                    ModelAndAnalysis.Model.AddNode(tmpXlast, tmpYlast)
                                    HasNode2 = ModelAndAnalysis.Model.GetNodeCount()
                                ElseIf HasNode1 <> 0 AndAlso HasNode2 = 0 Then
                                    ModelAndAnalysis.Model.AddNode(tmpXlast, tmpYlast)
                                    HasNode2 = ModelAndAnalysis.Model.GetNodeCount()
                                ElseIf HasNode1 = 0 AndAlso HasNode2 <> 0 Then
                                    ModelAndAnalysis.Model.AddNode(tmpX, tmpY)
                                    HasNode1 = ModelAndAnalysis.Model.GetNodeCount()
                                ElseIf HasNode1 <> 0 AndAlso HasNode2 <> 0 Then
                                    'Do nothing
                                End If

                                'Add new element
                                ModelAndAnalysis.Model.AddElement(1, 1, HasNode1, HasNode2, False, False)

                            ElseIf SkipZeroCheckBox.Checked = True AndAlso CDbl(strline) = 0 AndAlso stritem = "LWPOLYLINE" Then
                                ' Reading stops at the first code 20. Each such entity therefore
                                ' gives at most one point, its first vertex, and adds no element.
                                ' Its Z is the elevation (code 38), 0 when not given.
                                tmpZ = 0
                                ' The first vertex's Y ends the read, so code 38 is captured only
                                ' when it comes before that point; the remaining vertices go to
                                ' the outer loop and, not being code 0, are dropped.
                                Do Until strline Is Nothing OrElse CDbl(strline) = 20
                                    strline = objReader.ReadLine()
                                    stritem = objReader.ReadLine()

                                    Select Case Val(strline)
                                        Case 10
                                            tmpX = Val(stritem)
                                        Case 20
                                            tmpY = Val(stritem)
                                        Case 38
                                            tmpZ = Val(stritem)
                                    End Select
                                Loop
                                ' Same Z = 0 filter as for lines, applied to the elevation.
                                If BlockCheckBox.Checked = True AndAlso tmpZ = 0 Then
                                    'Must be 2 dimensional
                                ElseIf BlockCheckBox.Checked Then
                                    Continue Do
                                End If

                                'All Coordinates is taken from DXF file is reading from file
                                Dim HasNode As Integer
                                HasNode = 0
                                ' An existing node at the same X and Y is reused, so several
                                ' polylines starting at one point add a single node.
                                For i = 1 To ModelAndAnalysis.Model.GetNodeCount()
                                    If ModelAndAnalysis.Model.Node(i - 1).X = tmpX AndAlso ModelAndAnalysis.Model.Node(i - 1).Y = tmpY Then
                                        HasNode = i
                                        Exit For
                                    End If
                                Next

                                If HasNode = 0 Then
                                    ModelAndAnalysis.Model.AddNode(tmpX, tmpY)
                                End If

                            End If

                        Loop

                        ' The animated transition runs only when ticked; the plain render below
                        ' runs in every case so the picture box shows the imported model.
                        If TextCheckBox.Checked Then
                            ModelRenderer.AnimateTransition(My.Forms.frmMain.ModelPictureBox, AppState.View, False, True, AppState.ExportSettings)
                        End If
                        ModelRenderer.RenderPicture(My.Forms.frmMain.ModelPictureBox, AppState.View, AppState.ExportSettings)
                        objReader.Close()

                        ' ReDim (100, 2) gives 101 rows of 3 values. Row 0 holds the view's
                        ' Scale, X and Y, in that order (the order UndoView reads).
                        AppState.ViewHistoryIndex = 0
                        ' ReDim without Preserve discards all earlier entries, so views from
                        ' before the import cannot be restored.
                        ReDim AppState.ViewHistory(100, 2)
                        AppState.ViewHistory(AppState.ViewHistoryIndex, 0) = AppState.View.Transform.Scale
                        AppState.ViewHistory(AppState.ViewHistoryIndex, 1) = AppState.View.Transform.OriginX
                        AppState.ViewHistory(AppState.ViewHistoryIndex, 2) = AppState.View.Transform.OriginY
                        ' The dialog closes only after a complete import. On an error it stays
                        ' open after the message. Close (its FormClosing disposes it) rather
                        ' than Dispose, which under Mono leaves the main window disabled.
                        Me.Close()
                    End Using

                Catch ex As Exception
                    ' Reached for unreadable files and for non-numeric group codes met by CDbl;
                    ' nodes and elements added before the error are kept in the model.
                    MsgBox("An error occured while reading dxf file. Error Message :" & ex.Message, MsgBoxStyle.Critical)
                End Try
            End If
        End If
    End Sub

    Private Sub HelpButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpButton.Click
        ' Opens a fixed topic page inside the help file named in the application settings.
        Help.ShowHelp(Me.ParentForm, My.Settings.App_HelpFile, HelpNavigator.Topic, "shport_dxfmodel_data.html")
    End Sub
End Class
