' Shows the model's body loads per element as a grid, and lets the user edit or clear the X and Y
' accelerations that produce them. On load, the two boxes are filled from the shared model and the
' grid is built from the model's elements, nodes, materials and sections. Typed text passes
' through TextChanged (comma to dot), KeyDown (Enter moves focus), Validating (rejects bad input)
' and Validated (writes to the model). A changed or cleared acceleration marks the model
' unanalyzed, rebuilds the grid and redraws the main window's structure picture.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Public Class frmBodyLoads

    ' Status texts and the two literals the input handlers use (the same "," and "{TAB}" stand in
    ' frmMain's and FrmResults' number boxes).
    Private Const StatusOfClipboard As String = "Selected cells copied to the clipboard."
    Private Const StatusOfClipboardFailed As String = "Copy to the clipboard failed: "
    Private Const StatusOfValueChanged As String = "Acceleration x changed to: "
    Private Const StatusOfResetAcceleration As String = "Accelerations reset to zero."
    Private Const StrReplaceCheckNumber As String = "Please enter a number."
    Private Const CommaSeparator As String = ","
    Private Const TaskKeyTabMsg As String = "{TAB}"

    ''' <summary>The main window, which opens this dialog.</summary>
    Private ReadOnly Property fmain As frmMain
        Get
            Return My.Forms.frmMain
        End Get
    End Property

    Private Sub UpdateDataGridView()
        'do the update table
        Dim dValueAccelEffectX As String
        Dim dValueAccelEffectY As String

        ' Setting RowCount to zero drops every row, so each call rebuilds the table from scratch
        ' rather than appending; with no elements the grid stays empty.
        Me.ValuesGrid.RowCount = 0 ' reset table
        Me.ValuesGrid.TopLeftHeaderCell.Value = "El. No"

        For k As Long = 1 To ModelAndAnalysis.Model.NumELEMENTS Step 1
            Dim ElNodeI As Long
            Dim ElNodeJ As Long
            ' Element node numbers, like material and section numbers below, are 1-based while the
            ' model arrays are 0-based, hence every "- 1".
            ElNodeI = ModelAndAnalysis.Model.Element(k - 1).NodeI
            ElNodeJ = ModelAndAnalysis.Model.Element(k - 1).NodeJ

            Dim Point1 As New MathGeometry.TwoDPoint
            Point1.X = ModelAndAnalysis.Model.Node(ElNodeI - 1).X
            Point1.Y = ModelAndAnalysis.Model.Node(ElNodeI - 1).Y
            Dim Point2 As New MathGeometry.TwoDPoint
            Point2.X = ModelAndAnalysis.Model.Node(ElNodeJ - 1).X
            Point2.Y = ModelAndAnalysis.Model.Node(ElNodeJ - 1).Y
            Dim Ldist As Double = MathGeometry.Distance(Point1, Point2)

            Dim dDensity As Double
            Dim dArea As Double
            dDensity = ModelAndAnalysis.Model.Material((ModelAndAnalysis.Model.Element(k - 1).Material) - 1).Density
            dArea = ModelAndAnalysis.Model.Section((ModelAndAnalysis.Model.Element(k - 1).Section) - 1).Area
            ' Each body-load component is density times area times acceleration. For example,
            ' density 7850, area 0.01 and AccelerationX 9.81 give 7850 × 0.01 × 9.81 = 770.085 in
            ' the X column.
            dValueAccelEffectX = (dDensity * dArea * ModelAndAnalysis.Model.AccelerationX).ToString
            dValueAccelEffectY = (dDensity * dArea * ModelAndAnalysis.Model.AccelerationY).ToString

            ' Columns are density, area, X effect, Y effect and element length; only the length is
            ' cut to the Decimals_Length setting, the others keep full ToString precision.
            Me.ValuesGrid.Rows.Add(dDensity.ToString, dArea.ToString, dValueAccelEffectX,
                                   dValueAccelEffectY, NumberFormatter.TruncateDecimal(Ldist, Convert.ToInt32(My.Settings.Decimals_Length)))

            ' Row k-1 is the row just added, since rows are rebuilt in element order; its header
            ' shows the 1-based element number.
            Me.ValuesGrid.Rows.Item(k - 1).HeaderCell.Value = CStr(k)
            Me.ValuesGrid.Rows.Item(k - 1).HeaderCell.Style.Font = New Font(DefaultFont, Drawing.FontStyle.Bold)  ' HeadersDefaultCellStyle Font
        Next k

    End Sub
    Public Sub CopyDgvSelectionToClipboard()
        ' Nothing is copied when no cell is selected, so an existing clipboard is left untouched.
        If ValuesGrid.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                ' Add the selection to the clipboard.
                Clipboard.SetDataObject(ValuesGrid.GetClipboardContent())

                StatusNotifier.ShowNotification(StatusLabel, StatusOfClipboard, StatusNotifier.NotificationKind.Information, 4)
            Catch ex As ExternalException
                StatusNotifier.ShowNotification(StatusLabel, StatusOfClipboardFailed & ex.Message, StatusNotifier.NotificationKind.Error, 4)
            End Try
        End If
    End Sub
    Private Sub frmBodyLoads_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'parameters
        If ModelAndAnalysis.Model.AccelerationX = 0 Then
            Me.AccelXTextBox.Text = String.Empty
        Else
            Me.AccelXTextBox.Text = ModelAndAnalysis.Model.AccelerationX.ToString
        End If
        If ModelAndAnalysis.Model.AccelerationY = 0 Then
            Me.AccelYTextBox.Text = String.Empty
        Else
            Me.AccelYTextBox.Text = ModelAndAnalysis.Model.AccelerationY.ToString
        End If

        UpdateDataGridView()

        'Set focus
        Me.ActiveControl = Me.AccelXTextBox
    End Sub
    ''' <summary>
    ''' Closing through the window frame follows the same steps as CloseButton_Click: hide the
    ''' status notification and let the main window refresh its tool strip items.
    ''' </summary>
    Private Sub frmBodyLoads_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        StatusNotifier.HideNotification()

        fmain.SetToolStripItems()

        Me.Dispose()
    End Sub
    Private Sub Validating_DecNumbers_Properties(sender As System.Object, e As CancelEventArgs) Handles AccelYTextBox.Validating, AccelXTextBox.Validating
        Dim myTextBox As Windows.Forms.TextBox
        myTextBox = CType(sender, Windows.Forms.TextBox)

        ' Empty text is allowed and stands for zero. Cancelling keeps focus in the box until the
        ' input is corrected.
        If Not IsNumeric(myTextBox.Text) AndAlso Not myTextBox.Text = String.Empty Then
            'Cancel the event and select the text to be corrected by the user.
            e.Cancel = True
            myTextBox.Select(0, myTextBox.Text.Length)

            InputErrors.SetError(myTextBox, StrReplaceCheckNumber)
            myTextBox.BackColor = Drawing.Color.LightCoral
        ElseIf InStr(1, myTextBox.Text, CommaSeparator) <> 0 Then
            'Cancel the event and select the text to be corrected by the user.
            e.Cancel = True
            myTextBox.Select(0, myTextBox.Text.Length)

            InputErrors.SetError(myTextBox, "Use a dot as decimal separator.")
            myTextBox.BackColor = Drawing.Color.LightCoral
        End If
    End Sub
    Private Sub ValueChanged_DecNumbers_Properties(sender As System.Object, e As System.EventArgs) Handles AccelYTextBox.Validated, AccelXTextBox.Validated
        Dim myTextBox As Windows.Forms.TextBox
        myTextBox = CType(sender, Windows.Forms.TextBox)

        ' Validated runs only after Validating did not cancel, so the error mark and red
        ' background from a rejected entry are cleared here.
        InputErrors.SetError(myTextBox, String.Empty)
        myTextBox.BackColor = Drawing.SystemColors.Window

        Select Case myTextBox.Name
            Case "TextBoxAccelX"
                ' Val reads the leading number from the text. The model, the grid and the picture
                ' change only when the value actually differs, so leaving a box without editing it
                ' does not mark the analysis as stale.
                If Val(myTextBox.Text) <> ModelAndAnalysis.Model.AccelerationX Then
                    ModelAndAnalysis.Model.AccelerationX = Val(myTextBox.Text)
                    ModelAndAnalysis.Model.Analyzed = False
                    StatusNotifier.ShowNotification(StatusLabel, StatusOfValueChanged & ModelAndAnalysis.Model.AccelerationX.ToString, StatusNotifier.NotificationKind.Information, 4)
                    UpdateDataGridView() 'Update ValuesGrid TABLE
                    AppState.ExportSettings = AppState.ExportOptions.NO
                    ModelRenderer.RenderPicture(fmain.PictureBoxStructure, AppState.View, AppState.ExportSettings)
                End If
            Case "TextBoxAccelY"
                If Val(myTextBox.Text) <> ModelAndAnalysis.Model.AccelerationY Then
                    ModelAndAnalysis.Model.AccelerationY = Val(myTextBox.Text)
                    ModelAndAnalysis.Model.Analyzed = False
                    StatusNotifier.ShowNotification(StatusLabel, "Acceleration y changed to: " & ModelAndAnalysis.Model.AccelerationY.ToString, StatusNotifier.NotificationKind.Information, 4)
                    UpdateDataGridView() 'Update ValuesGrid TABLE
                    AppState.ExportSettings = AppState.ExportOptions.NO
                    ModelRenderer.RenderPicture(fmain.PictureBoxStructure, AppState.View, AppState.ExportSettings)
                End If
        End Select
    End Sub
    Private Sub DecNumbers_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles AccelYTextBox.KeyDown, AccelXTextBox.KeyDown
        Dim myTextBox As Windows.Forms.TextBox
        myTextBox = CType(sender, Windows.Forms.TextBox)

        ' While a box shows an error, the next key press wipes the rejected text and the error
        ' mark, so the user starts over instead of editing the bad input.
        If InputErrors.GetError(myTextBox) <> String.Empty Then
            myTextBox.Text = String.Empty

            InputErrors.SetError(myTextBox, String.Empty)
            myTextBox.BackColor = Drawing.SystemColors.Window
            e.Handled = True
        End If

        ' Enter is turned into a Tab so focus leaves the box, which triggers Validating and then
        ' Validated exactly as tabbing out would.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True  'Stops annoying Windows error bell after the ENTER key is pressed
            SendKeys.Send(TaskKeyTabMsg)
        End If
    End Sub
    Private Sub Change_Comma_in_Dot(sender As Object, e As System.EventArgs) Handles AccelYTextBox.TextChanged, AccelXTextBox.TextChanged
        Dim textbox As Windows.Forms.TextBox
        textbox = CType(sender, Windows.Forms.TextBox)

        If textbox.Text.Contains(CommaSeparator) Then
            Dim selectionIndex As Integer = textbox.SelectionStart
            ' Assigning Text moves the caret to the start, so the caret position is saved and
            ' restored; typing "1,5" becomes "1.5" with the caret still after the 5. The
            ' assignment raises TextChanged again, but no comma remains, so it does not repeat.
            textbox.Text = textbox.Text.Replace(","c, "."c)

            textbox.SelectionStart = selectionIndex
        End If
    End Sub

    Private Sub CloseButton_Click(sender As System.Object, e As System.EventArgs) Handles CloseButton.Click
        StatusNotifier.HideNotification()

        fmain.SetToolStripItems()

        Me.Dispose()
    End Sub
    ''' <summary>
    ''' The boxes are emptied before the model is zeroed, matching the rule that an empty box means
    ''' zero.
    ''' </summary>
    Private Sub ClearButton_Click(sender As System.Object, e As System.EventArgs) Handles ClearButton.Click
        'change textbox values
        Me.AccelXTextBox.Text = String.Empty
        Me.AccelYTextBox.Text = String.Empty

        'change the table
        ModelAndAnalysis.Model.AccelerationX = 0
        ModelAndAnalysis.Model.AccelerationY = 0
        ' Clearing always marks the model unanalyzed and redraws, even when both accelerations
        ' were already zero.
        ModelAndAnalysis.Model.Analyzed = False

        StatusNotifier.ShowNotification(StatusLabel, StatusOfResetAcceleration, StatusNotifier.NotificationKind.Information, 4)
        UpdateDataGridView()  'Update ValuesGrid TABLE

        ModelRenderer.RenderPicture(fmain.PictureBoxStructure, AppState.View, AppState.ExportSettings)
    End Sub
    Private Sub CopyMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyMenuItem.Click
        'Copy to clipboard the selected cells
        CopyDgvSelectionToClipboard()
    End Sub
    ''' <summary>
    ''' Header cells report -1 as an index. The context menu is enabled only when the press lands on
    ''' a data cell that is already part of the selection, so Copy acts on what the user sees
    ''' selected.
    ''' </summary>
    Private Sub ValuesGrid_CellMouseDown(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles ValuesGrid.CellMouseDown
        'Make sure that the row or column index is not -1 and the clicked cell is selected
        If e.RowIndex <> -1 AndAlso e.ColumnIndex <> -1 AndAlso Me.ValuesGrid.SelectedCells.Contains(Me.ValuesGrid.Rows(e.RowIndex).Cells(e.ColumnIndex)) Then
            'highlited cells was selected by user
            GridContextMenu.Enabled = True
        Else
            GridContextMenu.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Opens the dialog's topic in the help file named by the App_HelpFile setting, using the
    ''' Body_Loads anchor on that page.
    ''' </summary>
    Private Sub HelpButton_Click(sender As Object, e As System.EventArgs) Handles HelpButton.Click
        'Help File
        Help.ShowHelp(Me.ParentForm, My.Settings.App_HelpFile, HelpNavigator.Topic, "Dialog_Interfaces.htm#Body_Loads")
    End Sub

End Class
