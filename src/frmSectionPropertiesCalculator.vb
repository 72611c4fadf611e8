' Runs a dialog that computes the geometric properties of a cross-section and can pass its area
' and Iyy back to a materials and sections form. The user picks a section type from an image-only
' combo box, and that choice decides which of six dimension boxes are shown. Each box is checked
' as a positive number written with a dot. A type change, a box that passes validation, or a
' precision change (once loading is done) runs PopulateDgvSectionProperties, which checks the
' inputs, maps them onto one of four property routines and fills a nine-row grid. Apply and OK
' recompute, then copy the Area and Iyy cells into MaterialsSectionsForm.
Option Explicit On
Option Infer Off

Public Class frmSectionPropertiesCalculator

    ''' <summary>
    ''' Stays True until the end of the Load handler, so PrecisionUpDown_ValueChanged does not
    ''' rebuild the grid while the form is still being set up.
    ''' </summary>
    Public JustLoadedForm As Boolean = True

    ''' <summary>
    ''' The materials and sections dialog that opens the calculator sets this to itself; Apply and
    ''' OK write A and I into its txtA and txtIyy.
    ''' </summary>
    Friend MaterialsSectionsForm As frmMaterialsSections

#Region "Forms Properties"



    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub


    Private Sub frmSectionPropertiesCalculator_FormClosing(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub


    Private Sub frmSectionPropertiesCalculator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Adds one placeholder item ("#0", "#1", …) per image, because DrawItem paints the image
        ' at the item's index instead of its text. Setting SelectedIndex to 0 fires
        ' SelectedIndexChanged, which already fills the grid once before the explicit call below.
        Dim imageNames As String()
        ReDim imageNames(ComboImageList.Images.Count - 1)
        For i As Integer = 0 To ComboImageList.Images.Count - 1
            imageNames(i) = "#" + i.ToString
        Next
        SectionTypeComboBox.Items.AddRange(imageNames)
        SectionTypeComboBox.ItemHeight = ComboImageList.ImageSize.Height
        SectionTypeComboBox.MaxDropDownItems = ComboImageList.Images.Count
        SectionTypeComboBox.SelectedIndex = 0
        Me.ActiveControl = FirstDimensionBox
        PopulateDgvSectionProperties()
        JustLoadedForm = False
    End Sub


    Private Sub SectionTypeComboBox_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles SectionTypeComboBox.DrawItem
        ' DrawItem can be raised with index -1 when there is no current item, and ComboImageList
        ' has no image at that index.
        If e.Index = -1 Then 'Prevent crash when text is set manually on editable/readonly ComboBox
            Return
        Else
            'Draw item image
            e.Graphics.DrawImage(ComboImageList.Images.Item(e.Index), e.Bounds.Left, e.Bounds.Top)
        End If
    End Sub

    ''' <summary>
    ''' Sizes each drop-down entry to the image size, so the painted images are not clipped.
    ''' </summary>
    Private Sub SectionTypeComboBox_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles SectionTypeComboBox.MeasureItem
        e.ItemHeight = ComboImageList.ImageSize.Height
        e.ItemWidth = ComboImageList.ImageSize.Width
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Dispose()
    End Sub

    Private Sub CopyMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyMenuItem.Click
        CopyDgvSelectionToClipboard()
    End Sub

#End Region

#Region "Forms Methods"

    ''' <summary>
    ''' Copies only when at least one cell is selected. An ExternalException from the clipboard is
    ''' caught, and its message is appended to the warning text from StringTable. The status label
    ''' then shows the matching information or warning notice for 4 units.
    ''' </summary>
    Public Sub CopyDgvSelectionToClipboard()
        If SectionGrid.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                Clipboard.SetDataObject(SectionGrid.GetClipboardContent())
                Call StatusNotifier.ShowNotification(StatusLabel, StringTable.hu(-1870180068), StatusNotifier.NotificationKind.Information, 4)
            Catch ex As System.Runtime.InteropServices.ExternalException
                Call StatusNotifier.ShowNotification(StatusLabel, StringTable.hu(-1870180667) & ex.Message, StatusNotifier.NotificationKind.Warning, 4)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the visible boxes cannot describe a valid section of the selected type.
    ''' Val turns empty or non-numeric leading text into 0, so an empty required box counts as a
    ''' problem. Each case also rejects some combinations that would make a derived inner dimension
    ''' negative. Example: type 1 with first box 100 and second 60 gives 100 − 2·60 = −20 &lt; 0, so
    ''' it returns True; PopulateDgvSectionProperties would otherwise pass an inner side of H − 2T =
    ''' −20.
    ''' </summary>
    Public Function ProblemWithTextboxes() As Boolean 'Checks if the characteristics of the section with the values given in the txtBx s are valid
        Dim a As Double = Val(FirstDimensionBox.Text)
        Dim b As Double = Val(SecondDimensionBox.Text)
        Dim c As Double = Val(ThirdDimensionBox.Text)
        Dim d As Double = Val(FourthDimensionBox.Text)
        Dim e As Double = Val(FifthDimensionBox.Text)
        Dim f As Double = Val(SixthDimensionBox.Text)

        ' Each case tests the same boxes that SectionTypeComboBox_SelectedIndexChanged shows for
        ' that type. An index outside 0 to 14 falls through and returns False.
        Select Case SectionTypeComboBox.SelectedIndex
            Case 0
                If a = 0 Then Return True
            Case 1
                If a = 0 OrElse b = 0 Then Return True
                If a - 2 * b < 0 Then Return True
            Case 2
                If a = 0 OrElse b = 0 Then Return True
            Case 3
                If a = 0 OrElse b = 0 OrElse c = 0 OrElse d = 0 Then Return True
                If a - 2 * c < 0 OrElse b - 2 * d < 0 Then Return True
            Case 4
                If a = 0 Then Return True
            Case 5
                If a = 0 OrElse b = 0 Then Return True
                If a - 2 * b < 0 Then Return True
            Case 6
                If a = 0 OrElse b = 0 Then Return True
                If a - b < 0 Then Return True
            Case 7
                If a = 0 OrElse b = 0 OrElse c = 0 OrElse d = 0 Then Return True
                If a - c < 0 OrElse b - d < 0 Then Return True
            Case 8
                If a = 0 OrElse b = 0 OrElse c = 0 OrElse d = 0 Then Return True
                If b - 2 * d < 0 Then Return True
            Case 9
                If a = 0 OrElse b = 0 OrElse c = 0 OrElse d = 0 OrElse e = 0 OrElse f = 0 Then Return True
                If c - e - f < 0 Then Return True
            Case 10
                If a = 0 OrElse b = 0 OrElse c = 0 OrElse d = 0 Then Return True
                If b - d < 0 Then Return True
            Case 11
                If a = 0 OrElse b = 0 OrElse c = 0 OrElse d = 0 Then Return True
                If b - 2 * d < 0 Then Return True
            Case 12
                If a = 0 OrElse b = 0 OrElse c = 0 OrElse d = 0 OrElse e = 0 OrElse f = 0 Then Return True
                If c - e - f < 0 Then Return True
            Case 13
                If a = 0 OrElse b = 0 Then Return True
                If a - b < 0 Then Return True
            Case 14
                If a = 0 OrElse b = 0 OrElse c = 0 OrElse d = 0 Then Return True
                If a - c < 0 OrElse b - d < 0 Then Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Reads the six boxes by position, so the meaning of H, T, a, B, b1 and h1 depends on the
    ''' section type. If the inputs are rejected, all nine value cells are left empty. Otherwise the
    ''' boxes are mapped onto one of four routines. Each routine returns an array whose slots 0–8
    ''' are zc, yc, A, Iyy, Izz, zpl, ypl, Wpl,y and Wpl,z, in the same order as the grid rows
    ''' below.
    ''' </summary>
    Public Sub PopulateDgvSectionProperties()
        Dim m As New Font(Control.DefaultFont, FontStyle.Bold)
        Dim H As Double = Val(FirstDimensionBox.Text)
        Dim T As Double = Val(SecondDimensionBox.Text)
        Dim a As Double = Val(ThirdDimensionBox.Text)
        Dim B As Double = Val(FourthDimensionBox.Text)
        Dim b1 As Double = Val(FifthDimensionBox.Text)
        Dim h1 As Double = Val(SixthDimensionBox.Text)
        ' Number of decimal places passed to NumberFormatter.RoundTo for every value.
        Dim q As Integer = CInt(Val(PrecisionUpDown.Value))
        Dim m_FY(8) As Double, m_FY1(8) As String
        If ProblemWithTextboxes() Then
            For i As Integer = 0 To 8
                m_FY1(i) = String.Empty
            Next
        Else


            ' Types 0–5 are rectangles and circles, solid or hollow, with the hole given by the
            ' outer size minus twice a wall. Types 6–10 go to the flanged routine, which is
            ' centred on one vertical axis. Types 11–14 go to the C-shape routine, where all parts
            ' start at the left edge. A zero flange width and thickness (types 10, 13 and 14)
            ' drops the top part.
            Select Case SectionTypeComboBox.SelectedIndex
                Case 0
                    m_FY = SectionProperties_HollowRectangular(H, H, 0, 0)
                Case 1
                    m_FY = SectionProperties_HollowRectangular(H, H, H - 2 * T, H - 2 * T)
                Case 2
                    m_FY = SectionProperties_HollowRectangular(H, T, 0, 0)
                Case 3
                    m_FY = SectionProperties_HollowRectangular(H, T, H - 2 * a, T - 2 * B)
                Case 4
                    m_FY = SectionProperties_HollowCircle(H, 0)
                Case 5
                    m_FY = SectionProperties_HollowCircle(H, H - 2 * T)
                Case 6
                    m_FY = SectionProperties_GeneralFlanged(T, T, H, H, (H - T) / 2, (H - T) / 2)
                Case 7
                    m_FY = SectionProperties_GeneralFlanged(a, a, H, T, (T - B) / 2, (T - B) / 2)
                Case 8
                    m_FY = SectionProperties_GeneralFlanged(H, H, a, T, B, B)
                Case 9
                    m_FY = SectionProperties_GeneralFlanged(H, T, B, a, b1, h1)
                Case 10
                    m_FY = SectionProperties_GeneralFlanged(H, 0, a, T, B, 0)
                Case 11
                    m_FY = SectionProperties_GeneralCShape(H, H, a, T, B, B)
                Case 12
                    m_FY = SectionProperties_GeneralCShape(H, T, B, a, b1, h1)
                Case 13
                    m_FY = SectionProperties_GeneralCShape(H, 0, T, H, T, 0)
                Case 14
                    m_FY = SectionProperties_GeneralCShape(H, 0, a, T, B, 0)
            End Select

            For i As Integer = 0 To 8
                ' The invariant culture is used so the cell text does not follow the user's
                ' locale. The same text is later copied into the materials form.
                m_FY1(i) = NumberFormatter.RoundTo(m_FY(i), q).ToString(Globalization.CultureInfo.InvariantCulture)
            Next
        End If

        ' Rows are rebuilt from scratch on every call. ApplyButton_Click and OkButton_Click read
        ' the Area and Iyy values by row index 2 and 3, so this order must not change.
        SectionGrid.RowCount = 0
        SectionGrid.TopLeftHeaderCell.Value = "P"
        SectionGrid.Rows.Add("zc", "Centroid zc", m_FY1(0))
        SectionGrid.Rows.Add("yc", "Centroid yc", m_FY1(1))
        SectionGrid.Rows.Add("A", "Area", m_FY1(2))
        SectionGrid.Rows.Add("Iyy", "Moment of Inertia Iyy (horizontal axis)", m_FY1(3))
        SectionGrid.Rows.Add("Izz", "Moment of Inertia Izz (vertical axis)", m_FY1(4))
        SectionGrid.Rows.Add("zpl", "Plastic Neutral Axis zpl", m_FY1(5))
        SectionGrid.Rows.Add("ypl", "Plastic Neutral Axis ypl", m_FY1(6))
        SectionGrid.Rows.Add("Wpl,y", "Plastic Section Modulus Wpl,y", m_FY1(7))
        SectionGrid.Rows.Add("Wpl,z", "Plastic Section Modulus Wpl,z", m_FY1(8))

        ' Bolds Area, Iyy and Izz (rows 2–4) in all three columns.
        For i As Integer = 2 To 4
            For j As Integer = 0 To 2
                SectionGrid.Rows(i).Cells(j).Style.Font = m
            Next
        Next
    End Sub

#End Region

#Region "Forms Events"

    ''' <summary>
    ''' Turns a typed comma into a dot and puts the caret back where it was. Setting Text raises
    ''' this event again, but by then there is no comma, so it stops after one extra pass.
    ''' </summary>
    Private Sub toBePointedNum_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles FirstDimensionBox.TextChanged, SecondDimensionBox.TextChanged, ThirdDimensionBox.TextChanged, FourthDimensionBox.TextChanged, FifthDimensionBox.TextChanged, SixthDimensionBox.TextChanged
        Dim aa As TextBox = CType(sender, TextBox)
        If aa.Text.Contains(",") Then
            Dim curPos As Integer = aa.SelectionStart
            aa.Text = aa.Text.Replace(","c, "."c)
            aa.SelectionStart = curPos
        End If
    End Sub

    Private Sub toBePointedNum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles FirstDimensionBox.KeyDown, SecondDimensionBox.KeyDown, ThirdDimensionBox.KeyDown, FourthDimensionBox.KeyDown, FifthDimensionBox.KeyDown, SixthDimensionBox.KeyDown
        Dim aa As TextBox = CType(sender, TextBox)
        ' When the box is still flagged from a failed validation, any key clears both its text and
        ' the error, so the user starts over.
        If InputErrorProvider.GetError(aa) <> String.Empty Then
            aa.Text = String.Empty
            InputErrorProvider.SetError(aa, String.Empty)
            aa.BackColor = System.Drawing.SystemColors.Window
            e.Handled = True
        End If
        ' Enter moves focus to the next control, which triggers validation of this box.
        ' SuppressKeyPress keeps the Enter key from reaching the textbox.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub SectionTypeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SectionTypeComboBox.SelectedIndexChanged
        ' Hides every box and label first, so switching from a type with more inputs does not
        ' leave stale boxes visible.
        FirstDimensionBox.Visible = False : FirstDimensionLabel.Visible = False
        SecondDimensionBox.Visible = False : SecondDimensionLabel.Visible = False
        ThirdDimensionBox.Visible = False : ThirdDimensionLabel.Visible = False
        FourthDimensionBox.Visible = False : FourthDimensionLabel.Visible = False
        FifthDimensionBox.Visible = False : FifthDimensionLabel.Visible = False
        SixthDimensionBox.Visible = False : SixthDimensionLabel.Visible = False

        ' The groups of one, two, four or six boxes match the fields required per type in
        ' ProblemWithTextboxes.
        Select Case SectionTypeComboBox.SelectedIndex
            Case 0, 4
                FirstDimensionBox.Visible = True : FirstDimensionLabel.Visible = True
            Case 1, 2, 5, 6, 13
                FirstDimensionBox.Visible = True : FirstDimensionLabel.Visible = True
                SecondDimensionBox.Visible = True : SecondDimensionLabel.Visible = True
            Case 3, 7, 8, 10, 11, 14
                FirstDimensionBox.Visible = True : FirstDimensionLabel.Visible = True
                SecondDimensionBox.Visible = True : SecondDimensionLabel.Visible = True
                ThirdDimensionBox.Visible = True : ThirdDimensionLabel.Visible = True
                FourthDimensionBox.Visible = True : FourthDimensionLabel.Visible = True
            Case 9, 12
                FirstDimensionBox.Visible = True : FirstDimensionLabel.Visible = True
                SecondDimensionBox.Visible = True : SecondDimensionLabel.Visible = True
                ThirdDimensionBox.Visible = True : ThirdDimensionLabel.Visible = True
                FourthDimensionBox.Visible = True : FourthDimensionLabel.Visible = True
                FifthDimensionBox.Visible = True : FifthDimensionLabel.Visible = True
                SixthDimensionBox.Visible = True : SixthDimensionLabel.Visible = True
        End Select

        ' PictureImageList is indexed with the same index as the combo box, so it needs an image
        ' for every section type.
        ShapePictureBox.Image = PictureImageList.Images.Item(SectionTypeComboBox.SelectedIndex)
        PopulateDgvSectionProperties()
    End Sub

    Private Sub toBePointedNum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles FirstDimensionBox.Validating, SecondDimensionBox.Validating, ThirdDimensionBox.Validating, FourthDimensionBox.Validating, FifthDimensionBox.Validating, SixthDimensionBox.Validating
        Dim xx As TextBox = CType(sender, TextBox)

        ' Empty text passes all three checks, so the user can leave a box blank. Setting e.Cancel
        ' keeps focus in the box and selects its text until the value is corrected.
        If Not (IsNumeric(xx.Text)) AndAlso xx.Text <> String.Empty Then
            e.Cancel = True
            xx.Select(0, xx.Text.Length)
            InputErrorProvider.SetError(xx, "Invalid Value. Please input a positive number in this textbox.")
            xx.BackColor = Color.LightCoral
        ElseIf Val(xx.Text) <= 0 AndAlso xx.Text <> String.Empty Then
            e.Cancel = True
            xx.Select(0, xx.Text.Length)
            InputErrorProvider.SetError(xx, "Negative or zero value. Please input a positive number in this textbox.")
            xx.BackColor = Color.LightCoral

        ElseIf InStr(1, xx.Text, ",") <> 0 Then
            e.Cancel = True
            xx.Select(0, xx.Text.Length)
            InputErrorProvider.SetError(xx, "Please use dot instead of colon.")
            xx.BackColor = Color.LightCoral
        End If
    End Sub

    ''' <summary>
    ''' Runs only after Validating did not cancel. It clears the error mark and refreshes the grid
    ''' with the accepted value.
    ''' </summary>
    Private Sub toBePointedNum_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles FirstDimensionBox.Validated, SecondDimensionBox.Validated, ThirdDimensionBox.Validated, FourthDimensionBox.Validated, FifthDimensionBox.Validated, SixthDimensionBox.Validated
        Dim aa As TextBox = CType(sender, TextBox)
        InputErrorProvider.SetError(aa, String.Empty)
        aa.BackColor = System.Drawing.SystemColors.Window
        PopulateDgvSectionProperties()
    End Sub

    Private Sub SectionGrid_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles SectionGrid.KeyDown
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.C
                    Call StatusNotifier.ShowNotification(StatusLabel, "Data Copied", StatusNotifier.NotificationKind.Information, 4)
                ' Ctrl+A selects every cell, which CopyDgvSelectionToClipboard then copies.
                Case Keys.A
                    SectionGrid.SelectAll()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The context menu is enabled only when the press lands on a cell that is already selected, so
    ''' Copy always has a selection to act on. Header clicks report index -1 and disable the menu.
    ''' </summary>
    Private Sub SectionGrid_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles SectionGrid.CellMouseDown
        If e.RowIndex <> -1 AndAlso e.ColumnIndex <> -1 AndAlso SectionGrid.SelectedCells.Contains(SectionGrid.Rows(e.RowIndex).Cells(e.ColumnIndex)) Then
            GridContextMenu.Enabled = True
        Else
            GridContextMenu.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Recomputes before reading the grid, so the copied Area and Iyy match the current boxes even
    ''' if the last box was never validated. MaterialsSectionsForm must be set before this runs.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        If Not ProblemWithTextboxes() Then
            PopulateDgvSectionProperties()
            MaterialsSectionsForm.txtA.Text = CStr(SectionGrid.Rows(2).Cells(2).Value)
            MaterialsSectionsForm.txtIyy.Text = CStr(SectionGrid.Rows(3).Cells(2).Value)
            Me.Dispose()
        Else
            Call StatusNotifier.ShowNotification(StatusLabel, "Invalid Section Properties Setup.", StatusNotifier.NotificationKind.Warning, 4)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Does exactly what ApplyButton_Click does: recompute, copy Area and Iyy to
    ''' MaterialsSectionsForm, then dispose this form.
    ''' </summary>
    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        If Not ProblemWithTextboxes() Then
            PopulateDgvSectionProperties()
            MaterialsSectionsForm.txtA.Text = CStr(SectionGrid.Rows(2).Cells(2).Value)
            MaterialsSectionsForm.txtIyy.Text = CStr(SectionGrid.Rows(3).Cells(2).Value)
            Me.Dispose()
        Else
            Call StatusNotifier.ShowNotification(StatusLabel, "Invalid Section Properties Setup.", StatusNotifier.NotificationKind.Warning, 4)
            Exit Sub
        End If
    End Sub

    Private Sub PrecisionUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrecisionUpDown.ValueChanged
        If JustLoadedForm = True Then
            Exit Sub
        Else
            PopulateDgvSectionProperties()
        End If
    End Sub

    Private Sub SectionGrid_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles SectionGrid.Resize
        ' Makes the value column take the grid width minus 165. For example, a 400-wide grid gets
        ' a 235-wide column 2.
        SectionGrid.Columns(2).Width = SectionGrid.Width - 285 + 120
    End Sub

    ''' <summary>
    ''' Outer rectangle Bb wide and Hb high, with a centred rectangular hole bn by hn. Passing 0 for
    ''' the hole gives a solid section. Every property is the solid value minus the hole's value, so
    ''' centroid and plastic axes stay at mid-width and mid-height. Example: type 1 with H=10 and
    ''' T=1 passes (10,10,8,8), giving A = 100 − 64 = 36, Iyy = (10000 − 4096)/12 = 492 and Wpl,y =
    ''' (1000 − 512)/4 = 122. Slots 9 and 10 of the array are never set or read.
    ''' </summary>
    Public Function SectionProperties_HollowRectangular(ByVal Bb As Object, ByVal Hb As Object, ByVal bn As Object, ByVal hn As Object) As Object

        Dim m_FY(10) As Double

        m_FY(0) = Bb / 2
        m_FY(1) = Hb / 2
        m_FY(2) = (Bb * Hb) - (bn * hn)
        m_FY(3) = ((Bb * Hb ^ 3) - (bn * hn ^ 3)) / 12
        m_FY(4) = ((Hb * Bb ^ 3) - (hn * bn ^ 3)) / 12

        m_FY(5) = Bb / 2 : m_FY(6) = Hb / 2
        m_FY(7) = ((Bb * Hb ^ 2) - (bn * hn ^ 2)) / 4
        m_FY(8) = ((Hb * Bb ^ 2) - (hn * bn ^ 2)) / 4

        Return m_FY
    End Function
    ''' <summary>
    ''' Outer diameter D with a concentric hole d1, where 0 means solid. Both centroid and plastic
    ''' axes sit at D/2, and Iyy equals Izz by symmetry. Example: D=10 and d1=0 gives A ≈ 78.54, I ≈
    ''' 490.87 and Wpl ≈ 166.67.
    ''' </summary>
    Public Function SectionProperties_HollowCircle(ByVal D As Object, ByVal d1 As Object) As Object

        Dim m_FY(10) As Double

        m_FY(0) = D / 2
        m_FY(1) = D / 2
        m_FY(2) = Math.PI / 4 * (D ^ 2 - d1 ^ 2)
        m_FY(3) = (Math.PI * (D ^ 4 - d1 ^ 4) / 64)
        m_FY(4) = (Math.PI * (D ^ 4 - d1 ^ 4) / 64)

        m_FY(5) = D / 2 : m_FY(6) = D / 2
        m_FY(7) = (D ^ 3 - d1 ^ 3) / 6
        m_FY(8) = (D ^ 3 - d1 ^ 3) / 6

        Return m_FY
    End Function
    ''' <summary>
    ''' Stacks three rectangles from y=0 upwards: a bottom part bn by tn, a middle part Hb wide
    ''' filling the height left between the flanges (Th − ti − tn), and a top part bi by ti. All
    ''' three are centred on one vertical axis. So zc and zpl are bn/2, Izz needs no parallel-axis
    ''' term, and Wpl,z is the sum of thickness·width²/4.
    ''' </summary>
    Public Function SectionProperties_GeneralFlanged(ByVal bn As Object, ByVal bi As Object, ByVal Hb As Object, ByVal Th As Object, _
                                              ByVal tn As Object, ByVal ti As Object _
                                              ) As Object
        Dim Ayk As Double, Yk As Double
        Dim m_FY(10) As Double
        Dim A1 As Double = bn * tn
        Dim A2 As Double = Hb * (Th - ti - tn)
        Dim A3 As Double = bi * ti
        Dim A As Double = A1 + A2 + A3
        Dim YA1 As Double = tn / 2
        Dim YA2 As Double = tn + (Th - ti - tn) / 2
        Dim YA3 As Double = Th - ti / 2
        Dim ZGk As Double = bn / 2
        ' Area-weighted mean of the three part centroids. Iyy then adds A·d² for each part about
        ' this level (parallel-axis theorem).
        Dim YGk As Double = ((A1 * YA1) + (A2 * YA2) + (A3 * YA3)) / A
        Dim ZA1 As Double = (1 / 12) * bn * (tn ^ 3)
        Dim ZA2 As Double = (1 / 12) * Hb * ((Th - ti - tn) ^ 3)
        Dim ZA3 As Double = (1 / 12) * bi * (ti ^ 3)
        Dim Yb As Double = (1 / 12) * tn * (bn ^ 3)
        Dim Yb2 As Double = (1 / 12) * (Th - ti - tn) * (Hb ^ 3)
        Dim Yb3 As Double = (1 / 12) * ti * (bi ^ 3)

        m_FY(0) = ZGk
        m_FY(1) = YGk
        m_FY(2) = A
        m_FY(3) = ZA1 + ZA2 + ZA3 + A1 * (YGk - YA1) ^ 2 + A2 * (YGk - YA2) ^ 2 + A3 * (YGk - YA3) ^ 2
        m_FY(4) = Yb + Yb2 + Yb3
        m_FY(5) = bn / 2

        m_FY(8) = (1 / 4) * tn * bn ^ 2 + (1 / 4) * (Th - ti - tn) * Hb ^ 2 + (1 / 4) * ti * bi ^ 2

        ' Finds the plastic neutral axis, the level that splits the area in half. If one flange
        ' holds more than half the area, the axis lies inside it. Otherwise it lies in the middle
        ' part, at tn + (A/2 − A1)/Hb. Ayk is then the first moment of both halves about that
        ' axis. Example: type 10 with boxes 10,10,1,2 gives A1=20 > A2=8, so Yk = 28/2/10 = 1.4.
        ' Type 6 with H=10 and T=2 reaches the last branch with Yk = 5 and Ayk = 58.
        If ((A1 > A2 + A3)) Then
            Yk = (A1 + A2 + A3) / 2 / bn
            Ayk = bn * Yk ^ 2 / 2 + A3 * (YA3 - Yk) + A2 * (YA2 - Yk) + bn * (tn - Yk) ^ 2 / 2
        ElseIf ((A3 > A1 + A2)) Then
            Yk = Th - (A1 + A2 + A3) / 2 / bi
            Ayk = A1 * (Yk - YA1) + A2 * (Yk - YA2) + bi * (Th - Yk) ^ 2 / 2 + bi * (ti - Th + Yk) ^ 2 / 2
        Else
            Yk = (A3 - A1 + Hb * (Th - ti + tn)) / 2 / Hb
            Ayk = A1 * (Yk - YA1) + A3 * (YA3 - Yk) + Hb * (Yk - tn) ^ 2 / 2 + Hb * (Th - Yk - ti) ^ 2 / 2
        End If

        m_FY(6) = Yk
        m_FY(7) = Ayk

        Return m_FY


    End Function

    ''' <summary>
    ''' Same vertical build-up and y-axis logic as the flanged routine. Here each part starts at
    ''' z=0, so zc is the area-weighted mean of the half-widths, and Izz adds a parallel-axis term
    ''' per part.
    ''' </summary>
    Public Function SectionProperties_GeneralCShape(ByVal bn As Object, ByVal bi As Object, ByVal Hb As Object, ByVal Th As Object, _
                                                 ByVal tn As Object, ByVal ti As Object) As Object
        Dim Ayk As Double, Yk As Double, Azk As Double, Zk As Double
        Dim m_FY(10) As Double
        Dim A1 As Double = bn * tn
        Dim A2 As Double = Hb * (Th - ti - tn)
        Dim A3 As Double = bi * ti
        Dim A As Double = A1 + A2 + A3
        Dim ZA1 As Double = bn / 2
        Dim ZA2 As Double = Hb / 2
        Dim ZA3 As Double = bi / 2
        Dim YA1 As Double = tn / 2
        Dim YA2 As Double = tn + (Th - ti - tn) / 2
        Dim YA3 As Double = Th - ti / 2
        Dim ZGk As Double = ((A1 * ZA1) + (A2 * ZA2) + (A3 * ZA3)) / A
        Dim YGk As Double = ((A1 * YA1) + (A2 * YA2) + (A3 * YA3)) / A
        Dim Iy1 As Double = (1 / 12) * bn * (tn ^ 3)
        Dim Iy2 As Double = (1 / 12) * Hb * ((Th - ti - tn) ^ 3)
        Dim Iy3 As Double = (1 / 12) * bi * (ti ^ 3)
        Dim Iz1 As Double = (1 / 12) * tn * (bn ^ 3)
        Dim Iz2 As Double = (1 / 12) * (Th - ti - tn) * (Hb ^ 3)
        Dim Iz3 As Double = (1 / 12) * ti * (bi ^ 3)


        m_FY(0) = ZGk
        m_FY(1) = YGk
        m_FY(2) = A
        m_FY(3) = Iy1 + Iy2 + Iy3 + A1 * (YGk - YA1) ^ 2 + A2 * (YGk - YA2) ^ 2 + A3 * (YGk - YA3) ^ 2
        m_FY(4) = Iz1 + Iz2 + Iz3 + A1 * (ZGk - ZA1) ^ 2 + A2 * (ZGk - ZA2) ^ 2 + A3 * (ZGk - ZA3) ^ 2

        If ((A1 > A2 + A3)) Then
            Yk = (A1 + A2 + A3) / 2 / bn
            Ayk = bn * Yk ^ 2 / 2 + A3 * (YA3 - Yk) + A2 * (YA2 - Yk) + bn * (tn - Yk) ^ 2 / 2
        ElseIf ((A3 > A1 + A2)) Then
            Yk = Th - (A1 + A2 + A3) / 2 / bi
            Ayk = A1 * (Yk - YA1) + A2 * (Yk - YA2) + bi * (Th - Yk) ^ 2 / 2 + bi * (ti - Th + Yk) ^ 2 / 2
        Else
            Yk = (A3 - A1 + Hb * (Th - ti + tn)) / 2 / Hb
            Ayk = A1 * (Yk - YA1) + A3 * (YA3 - Yk) + Hb * (Yk - tn) ^ 2 / 2 + Hb * (Th - Yk - ti) ^ 2 / 2
        End If
        m_FY(6) = Yk
        m_FY(7) = Ayk

        ' To find zpl, the section is treated as strips along z. The widths are sorted, and Gyri1
        ' carries the original indices so the thicknesses in Gyri2 can be reordered with them.
        ' From 0 to the smallest width all three thicknesses count (SumT). Up to the middle width
        ' the two wider parts count (MidT). Up to the largest width only the widest part counts
        ' (LastT). The same three-branch search is then run on these strips.
        Dim Gyri(2) As Double, Gyri1(2) As Long, Gyri2(2) As Double, Gyri3(2) As Double
        Gyri(0) = bn
        Gyri(1) = bi
        Gyri(2) = Hb
        Gyri2(0) = tn
        Gyri2(1) = ti
        Gyri2(2) = Th - ti - tn

        For i As Integer = 0 To 2

            Gyri1(i) = i
        Next

        Array.Sort(Gyri, Gyri1)
        For i As Integer = 0 To 2
            Gyri3(i) = Gyri2(Gyri1(i))

        Next
        For i As Integer = 0 To 2
            Gyri2(i) = Gyri3(i)

        Next


        Dim t3 As Double = Gyri(0)
        Dim B2 As Double = Gyri(1)
        Dim T1 As Double = Gyri(2)

        Dim X0 As Double = Gyri2(0)
        Dim H As Double = Gyri2(1)
        Dim Y2 As Double = Gyri2(2)
        Dim SumT As Double = X0 + H + Y2
        Dim LastT As Double = Y2
        Dim MidT As Double = H + Y2
        Dim Wn As Double = t3
        Dim Dn As Double = T1 - B2
        Dim Hn As Double = T1
        Dim YA1n As Double = Wn / 2
        Dim YA2n As Double = Wn + (Hn - Dn - Wn) / 2
        Dim YA3n As Double = Hn - Dn / 2
        Dim A1n As Object = SumT * Wn
        Dim A2n As Object = MidT * (Hn - Dn - Wn)
        Dim A3n As Object = LastT * Dn

        ' Example: type 11 with flange width 10, height 20, web 1 and flange thickness 2 gives
        ' sorted widths 1,10,10. That yields SumT=20, MidT=4, Dn=0, A1n=20, A2n=36 and A3n=0, so
        ' the last branch gives Zk = (−20 + 4·11)/8 = 3, where 20 + 4·2 = 28 is half of 56. When
        ' the two widest parts have equal width, A3n is 0, so the branch that divides by LastT is
        ' never taken.
        If ((A1n > A2n + A3n)) Then
            Zk = (A1n + A2n + A3n) / 2 / SumT
            Azk = SumT * Zk ^ 2 / 2 + A3n * (YA3n - Zk) + A2n * (YA2n - Zk) + SumT * (Wn - Zk) ^ 2 / 2
        ElseIf ((A3n > A1n + A2n)) Then
            Zk = Hn - (A1n + A2n + A3n) / 2 / LastT
            Azk = A1n * (Zk - YA1n) + A2n * (Zk - YA2n) + LastT * (Hn - Zk) ^ 2 / 2 + LastT * (Dn - Hn + Zk) ^ 2 / 2
        Else
            Zk = (A3n - A1n + MidT * (Hn - Dn + Wn)) / 2 / MidT
            Azk = A1n * (Zk - YA1n) + A3n * (YA3n - Zk) + MidT * (Zk - Wn) ^ 2 / 2 + MidT * (Hn - Zk - Dn) ^ 2 / 2
        End If
        m_FY(5) = Zk
        m_FY(8) = Azk
        Return m_FY
    End Function

#End Region

#Region "Help"

    ''' <summary>
    ''' Opens the calculator's topic from the help file named in the application settings.
    ''' </summary>
    Private Sub HelpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpButton.Click
        Help.ShowHelp(Me.ParentForm, My.Settings.App_HelpFile, HelpNavigator.Topic, "frmSecCalc.htm")
    End Sub

#End Region

End Class
