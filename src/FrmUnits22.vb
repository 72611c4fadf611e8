''' <summary>
''' Fills a fixed grid of unit labels and offers a small converter for length, area, volume, mass,
''' acceleration and time. On load, FillUnitTable writes eleven rows into UnitGrid, then
''' BuildUnitConvertor fills the shared UnitCatalog.UnitTables arrays. Each array entry pairs a name
''' with a factor relative to the table's first entry. Checking a radio button reloads both unit
''' combo boxes from the matching array and selects the first entry. Each selection change then
''' calls Convert, which finds both units by name and writes the scaled value to ResultBox, so the
''' arrays must exist before any radio handler or Convert reads them.
''' </summary>
Public Class FrmUnits22

    'Reset view
    Private Sub FillUnitTable()

        ' Setting RowCount to 0 drops any existing rows. The Adds below therefore start again at
        ' index 0, and each Rows(n) header assignment that follows an Add hits the row just added,
        ' so calling this twice does not duplicate rows.
        UnitGrid.RowCount = 0
        UnitGrid.TopLeftHeaderCell.Value = "Kraftsystem N°"

        ' Each row takes eleven values in column order. Rows 0 and 1 hold symbol labels rather
        ' than units and leave the last cell empty, while the later rows put a number there.
        UnitGrid.Rows.Add("000", _
                          "q", _
                          "c", _
                          "I", _
                          "w", _
                          "a", _
                          "E", _
                          "Fx", _
                          "Fy", _
                          "y", _
                          "")
        UnitGrid.Rows(0).HeaderCell.Value = "LF1"
        UnitGrid.Rows.Add("000", _
                          "q", _
                          "c", _
                          "I", _
                          "w", _
                          "a", _
                          "E", _
                          "Fx", _
                          "Fy", _
                          "y", _
                          "")
        UnitGrid.Rows(1).HeaderCell.Value = "LF2"
        ' Unit strings are built by appending superscript characters with ChrW. The last value,
        ' 9.80665, is the same number BuildUnitConvertor stores as the factor of AccUnits(1).
        UnitGrid.Rows.Add("000", "kN/m", "m" & ChrW(&H2070), "m" & ChrW(&HB2), "kN/m" & ChrW(&HB3), "m/s" & ChrW(&HB2), "kN/m" & ChrW(&HB2), "kN", "kN", "m", 9.80665)
        UnitGrid.Rows(2).HeaderCell.Value = "N°" & ChrW(&H2070)
        UnitGrid.Rows.Add("000", "lb/ft", "ft" & ChrW(&H2070), "ft" & ChrW(&HB2), "lb/ft" & ChrW(&HB3), "ft/s" & ChrW(&HB2), "PSI", "lb", "lb", "ft", 9.80665)
        UnitGrid.Rows(3).HeaderCell.Value = "Süd. Standard"
        ' 9806.65 is 1000 times the row-2 value and equals the factor of AccUnits(3).
        UnitGrid.Rows.Add("000", "kN/mm", "mm" & ChrW(&H2070), "mm" & ChrW(&HB2), "kN/mm" & ChrW(&HB3), "mm/s" & ChrW(&HB2), "kN/mm" & ChrW(&HB2), "kN", "kN", "mm", 9806.65)
        UnitGrid.Rows(4).HeaderCell.Value = "FEM o. EC"
        ' 980.665 equals the factor of AccUnits(2).
        UnitGrid.Rows.Add("000", "kg", "N", "Nm", "N/m" & ChrW(&HB3), "cm/s" & ChrW(&HB2), "cm/s" & ChrW(&HB2), "kp", "kp", "m", 980.665)
        UnitGrid.Rows(5).HeaderCell.Value = "GET o. ST"
        ' 32.17404855643044 equals the factor of AccUnits(4); row 9 below ends with the same
        ' number.
        UnitGrid.Rows.Add("000", "rd/s" & ChrW(&HB2), "rd", "Nm", "N/m" & ChrW(&HB3), "cm/s" & ChrW(&HB2), "kp/cm" & ChrW(&HB2), "kp", "kp", "m", 32.17404855643044)
        UnitGrid.Rows(6).HeaderCell.Value = "Rogers"
        ' 386.08858267716533 equals the factor of AccUnits(5); row 10 below ends with the same
        ' number.
        UnitGrid.Rows.Add("000", "rd/s" & ChrW(&HB2), "rd", "m" & ChrW(&HB2), "m/s" & ChrW(&HB3), "in/s" & ChrW(&HB2), "kp/cm" & ChrW(&HB2), "kp*s" & ChrW(&HB2) & "/m", "kp*s" & ChrW(&HB2) & "/m", "in", 386.08858267716533)
        UnitGrid.Rows(7).HeaderCell.Value = "IA"

        UnitGrid.Rows.Add("000", _
                          "kg/m", _
                          "m" & ChrW(&H2070), _
                          "kg" & ChrW(&HB7) & "m" & ChrW(&HB2), _
                          "N/m" & ChrW(&HB3), _
                          "m/s" & ChrW(&HB2), _
                          "N/m" & ChrW(&HB2), _
                          "N", _
                          "N", _
                          "m", _
                          9806.65)
        UnitGrid.Rows(8).HeaderCell.Value = "ÖNORM"

        UnitGrid.Rows.Add("000", _
                          "kg*s" & ChrW(&HB2) & "/m", _
                          "m" & ChrW(&H2070), _
                          "kp*s" & ChrW(&HB2) & "/m" & ChrW(&H2070), _
                          "N*s/m" & ChrW(&HB3), _
                          "m/s" & ChrW(&HB2), _
                          "N*s/m" & ChrW(&HB2), _
                          "N", _
                          "N", _
                          "m", _
                          32.17404855643044)
        UnitGrid.Rows(9).HeaderCell.Value = "Sacks"

        UnitGrid.Rows.Add("000", _
                          "rd/s" & ChrW(&HB2), _
                          "rd", _
                          "kp*m" & ChrW(&HB2), _
                          "N/rd", _
                          "in/s" & ChrW(&HB2), _
                          "N/rd" & ChrW(&HB2), _
                          "kN", _
                          "kN", _
                          "m", _
                          386.08858267716533)
        UnitGrid.Rows(10).HeaderCell.Value = "Finis. Eleme."

        ' Bold styling depends on the row index: rows 0 and 2 to 7 bold cells 0 to 2, while rows 1
        ' and 8 to 10 bold cells 1, 2 and 4. The loop bound 10 matches the eleven rows added
        ' above, so adding or removing a row means changing both the bound and the Case lists.
        Dim i, j As Integer
        For i = 0 To 10
            Select Case i
                Case 0, 2 To 7
                    For j = 0 To 2
                        ' The new Font copies family and size from the font the cell inherits and
                        ' sets only the Bold style. Assigning it to the cell's own Style changes
                        ' that one cell and leaves the grid's default style alone.
                        Dim nfont As Font = New Font(UnitGrid.Rows(i).Cells(j).InheritedStyle.Font, FontStyle.Bold)
                        UnitGrid.Rows(i).Cells(j).Style.Font = nfont
                    Next
                Case 1, 8 To 10
                    For j = 1 To 4
                        ' Cell 3 keeps its inherited font in these rows.
                        If j <> 3 Then

                            Dim nfont As Font = New Font(UnitGrid.Rows(i).Cells(j).InheritedStyle.Font, FontStyle.Bold)
                            UnitGrid.Rows(i).Cells(j).Style.Font = nfont
                        End If
                    Next

            End Select
        Next
    End Sub
    'Exit the form
    Private Sub FrmUnits22_FormClosing(ByVal sender As System.Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Hides the status notification before the form is disposed. OkButton's Close also comes
        ' through this handler.
        StatusNotifier.HideNotification()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Replaces every UnitCatalog.UnitTables array with a new one, so running it again resets all
    ''' names and factors. Within a table, each ConversionFactor is how many of that unit equal one
    ''' of entry 0, whose factor is 1. Convert relies on this by multiplying by the target factor
    ''' and dividing by the source factor.
    ''' </summary>
    Public Sub BuildUnitConvertor()

        ' New UnitEntry(5) {} gives upper bound 5, that is six entries indexed 0 to 5. Every index
        ' up to the bound is filled below.
        UnitCatalog.UnitTables.FLUnits = New UnitCatalog.UnitEntry(5) {}
        ' Only this length entry sets UnitComment; the others keep the default. Assigning that
        ' default to a TextBox's Text shows an empty box when Convert copies it to SourceNotesBox.
        UnitCatalog.UnitTables.FLUnits(0).UnitName = "Meter [m]"
        UnitCatalog.UnitTables.FLUnits(0).ConversionFactor = 1
        UnitCatalog.UnitTables.FLUnits(0).UnitComment = ""
        UnitCatalog.UnitTables.FLUnits(1).UnitName = "Centimeter [cm]"
        UnitCatalog.UnitTables.FLUnits(1).ConversionFactor = 100
        UnitCatalog.UnitTables.FLUnits(2).UnitName = "Millimeter [mm]"
        UnitCatalog.UnitTables.FLUnits(2).ConversionFactor = 1000
        UnitCatalog.UnitTables.FLUnits(3).UnitName = "Inch [in]"
        ' There are 39.37 inches and 3.28 feet per meter, so converting 12 in to ft gives 12 ×
        ' 3.2808 / 39.3701 = 1.
        UnitCatalog.UnitTables.FLUnits(3).ConversionFactor = 39.37007874015748
        UnitCatalog.UnitTables.FLUnits(4).UnitName = "Foot [ft]"
        UnitCatalog.UnitTables.FLUnits(4).ConversionFactor = 3.2808398950131235
        UnitCatalog.UnitTables.FLUnits(5).UnitName = "Kilometer [km]"
        UnitCatalog.UnitTables.FLUnits(5).ConversionFactor = 0.001

        ' Area factors are the squares of the matching length factors, e.g. 100² = 10000 for cm²
        ' and 39.370…² ≈ 1550.003 for in².
        UnitCatalog.UnitTables.AreaUnits = New UnitCatalog.UnitEntry(5) {}
        UnitCatalog.UnitTables.AreaUnits(0).UnitName = "m" & ChrW(&HB2)
        UnitCatalog.UnitTables.AreaUnits(0).ConversionFactor = 1
        UnitCatalog.UnitTables.AreaUnits(1).UnitName = "cm" & ChrW(&HB2)
        UnitCatalog.UnitTables.AreaUnits(1).ConversionFactor = 10000
        UnitCatalog.UnitTables.AreaUnits(2).UnitName = "mm" & ChrW(&HB2)
        UnitCatalog.UnitTables.AreaUnits(2).ConversionFactor = 1000000
        UnitCatalog.UnitTables.AreaUnits(3).UnitName = "in" & ChrW(&HB2)
        UnitCatalog.UnitTables.AreaUnits(3).ConversionFactor = 1550.0031000062002
        UnitCatalog.UnitTables.AreaUnits(4).UnitName = "ft" & ChrW(&HB2)
        UnitCatalog.UnitTables.AreaUnits(4).ConversionFactor = 10.763910416709724
        UnitCatalog.UnitTables.AreaUnits(5).UnitName = "km" & ChrW(&HB2)
        UnitCatalog.UnitTables.AreaUnits(5).ConversionFactor = 0.000001

        ' Volume factors are the cubes of the length factors, e.g. 100³ = 1000000 for cm³ and
        ' 3.28084³ ≈ 35.3147 for ft³.
        UnitCatalog.UnitTables.VolumeUnits = New UnitCatalog.UnitEntry(5) {}
        UnitCatalog.UnitTables.VolumeUnits(0).UnitName = "m" & ChrW(&HB3)
        UnitCatalog.UnitTables.VolumeUnits(0).ConversionFactor = 1
        UnitCatalog.UnitTables.VolumeUnits(1).UnitName = "cm" & ChrW(&HB3)
        UnitCatalog.UnitTables.VolumeUnits(1).ConversionFactor = 1000000
        UnitCatalog.UnitTables.VolumeUnits(2).UnitName = "mm" & ChrW(&HB3)
        UnitCatalog.UnitTables.VolumeUnits(2).ConversionFactor = 1000000000
        UnitCatalog.UnitTables.VolumeUnits(3).UnitName = "in" & ChrW(&HB3)
        UnitCatalog.UnitTables.VolumeUnits(3).ConversionFactor = 61023.74409473229
        UnitCatalog.UnitTables.VolumeUnits(4).UnitName = "ft" & ChrW(&HB3)
        UnitCatalog.UnitTables.VolumeUnits(4).ConversionFactor = 35.31466672148859
        UnitCatalog.UnitTables.VolumeUnits(5).UnitName = "km" & ChrW(&HB3)
        UnitCatalog.UnitTables.VolumeUnits(5).ConversionFactor = 0.000000001

        ' Names within one table must stay distinct, because Convert matches by text.
        UnitCatalog.UnitTables.MassUnits = New UnitCatalog.UnitEntry(18) {}
        ' kg is the base with factor 1, and the upper bound 18 makes nineteen entries. With lb at
        ' 2.2046 per kg, 10 lb to kg gives 10 × 1 / 2.2046 ≈ 4.536.
        UnitCatalog.UnitTables.MassUnits(0).UnitName = "kg"
        UnitCatalog.UnitTables.MassUnits(0).ConversionFactor = 1
        UnitCatalog.UnitTables.MassUnits(0).UnitComment = "Nm"
        UnitCatalog.UnitTables.MassUnits(1).UnitName = "g"
        UnitCatalog.UnitTables.MassUnits(1).ConversionFactor = 1000
        UnitCatalog.UnitTables.MassUnits(2).UnitName = "t"
        UnitCatalog.UnitTables.MassUnits(2).ConversionFactor = 0.001
        UnitCatalog.UnitTables.MassUnits(3).UnitName = "kp*s" & ChrW(&HB2) & "/m"
        ' Entries 3 to 5 share the numerator and differ only in the length denominator. Their
        ' factors therefore drop by 100 from /m to /cm and by a further 10 from /cm to /mm.
        UnitCatalog.UnitTables.MassUnits(3).ConversionFactor = 0.10197162129779283
        UnitCatalog.UnitTables.MassUnits(4).UnitName = "kp*s" & ChrW(&HB2) & "/cm"
        UnitCatalog.UnitTables.MassUnits(4).ConversionFactor = 0.0010197162129779282
        UnitCatalog.UnitTables.MassUnits(5).UnitName = "kp*s" & ChrW(&HB2) & "/mm"
        UnitCatalog.UnitTables.MassUnits(5).ConversionFactor = 0.00010197162129779283
        UnitCatalog.UnitTables.MassUnits(6).UnitName = "slug"
        UnitCatalog.UnitTables.MassUnits(6).ConversionFactor = 0.06852176585679175
        UnitCatalog.UnitTables.MassUnits(7).UnitName = "lb*s" & ChrW(&HB2) & "/in"
        UnitCatalog.UnitTables.MassUnits(7).ConversionFactor = 0.005710147154732646
        UnitCatalog.UnitTables.MassUnits(8).UnitName = "lb"
        UnitCatalog.UnitTables.MassUnits(8).ConversionFactor = 2.2046226218487757
        UnitCatalog.UnitTables.MassUnits(9).UnitName = "mg"
        UnitCatalog.UnitTables.MassUnits(9).ConversionFactor = 1000000
        UnitCatalog.UnitTables.MassUnits(10).UnitName = ChrW(&HB5) & "g"
        UnitCatalog.UnitTables.MassUnits(10).ConversionFactor = 1000000000
        UnitCatalog.UnitTables.MassUnits(11).UnitName = "cg"
        UnitCatalog.UnitTables.MassUnits(11).ConversionFactor = 100000
        UnitCatalog.UnitTables.MassUnits(12).UnitName = "dg"
        UnitCatalog.UnitTables.MassUnits(12).ConversionFactor = 10000
        UnitCatalog.UnitTables.MassUnits(13).UnitName = "ct"
        UnitCatalog.UnitTables.MassUnits(13).ConversionFactor = 5000
        UnitCatalog.UnitTables.MassUnits(14).UnitName = "gr"
        UnitCatalog.UnitTables.MassUnits(14).ConversionFactor = 15432.35835294143
        UnitCatalog.UnitTables.MassUnits(15).UnitName = "oz t"
        UnitCatalog.UnitTables.MassUnits(15).ConversionFactor = 32.15074656862798
        UnitCatalog.UnitTables.MassUnits(16).UnitName = "short ton"
        UnitCatalog.UnitTables.MassUnits(16).ConversionFactor = 0.001102311310924388
        UnitCatalog.UnitTables.MassUnits(17).UnitName = "long ton"
        UnitCatalog.UnitTables.MassUnits(17).ConversionFactor = 0.0009842065276110606
        UnitCatalog.UnitTables.MassUnits(18).UnitName = "oz"
        UnitCatalog.UnitTables.MassUnits(18).ConversionFactor = 35.273368606701936


        UnitCatalog.UnitTables.AccUnits = New UnitCatalog.UnitEntry(5) {}
        ' Acceleration uses g as the base with factor 1, so every other factor is that unit's
        ' value of one g; 2 g to cm/s² gives 2 × 980.665 / 1 = 1961.33. The name g also appears in
        ' MassUnits, which does not clash because Convert only searches the table of the checked
        ' radio.
        UnitCatalog.UnitTables.AccUnits(0).UnitName = "g"
        UnitCatalog.UnitTables.AccUnits(0).ConversionFactor = 1
        UnitCatalog.UnitTables.AccUnits(1).UnitName = "m/s" & ChrW(&HB2)
        UnitCatalog.UnitTables.AccUnits(1).ConversionFactor = 9.80665
        UnitCatalog.UnitTables.AccUnits(2).UnitName = "cm/s" & ChrW(&HB2)
        UnitCatalog.UnitTables.AccUnits(2).ConversionFactor = 980.665
        UnitCatalog.UnitTables.AccUnits(3).UnitName = "mm/s" & ChrW(&HB2)
        UnitCatalog.UnitTables.AccUnits(3).ConversionFactor = 9806.65
        UnitCatalog.UnitTables.AccUnits(4).UnitName = "ft/s" & ChrW(&HB2)
        UnitCatalog.UnitTables.AccUnits(4).ConversionFactor = 32.17404855643044
        UnitCatalog.UnitTables.AccUnits(5).UnitName = "in/s" & ChrW(&HB2)
        UnitCatalog.UnitTables.AccUnits(5).ConversionFactor = 386.08858267716533

        ' The upper bound 8 makes nine entries with seconds as the base, so 90 min to h gives 90 ×
        ' 0.00027778 / 0.016667 = 1.5.
        UnitCatalog.UnitTables.TimeUnits = New UnitCatalog.UnitEntry(8) {}
        UnitCatalog.UnitTables.TimeUnits(0).UnitName = "s"
        UnitCatalog.UnitTables.TimeUnits(0).ConversionFactor = 1
        UnitCatalog.UnitTables.TimeUnits(1).UnitName = "min"
        UnitCatalog.UnitTables.TimeUnits(1).ConversionFactor = 0.016666666666666666
        UnitCatalog.UnitTables.TimeUnits(2).UnitName = "h"
        UnitCatalog.UnitTables.TimeUnits(2).ConversionFactor = 0.0002777777777777778
        UnitCatalog.UnitTables.TimeUnits(3).UnitName = "d"
        UnitCatalog.UnitTables.TimeUnits(3).ConversionFactor = 0.000011574074074074073
        UnitCatalog.UnitTables.TimeUnits(4).UnitName = "week"
        ' The week factor is 1 / 604800, the number of seconds in seven days.
        UnitCatalog.UnitTables.TimeUnits(4).ConversionFactor = 0.0000016534391534391533
        UnitCatalog.UnitTables.TimeUnits(5).UnitName = "year"
        ' The year factor is the reciprocal of 365.25 × 86400 = 31557600 seconds.
        UnitCatalog.UnitTables.TimeUnits(5).ConversionFactor = 0.00000003168808781402895
        UnitCatalog.UnitTables.TimeUnits(6).UnitName = "ms"
        UnitCatalog.UnitTables.TimeUnits(6).ConversionFactor = 1000
        UnitCatalog.UnitTables.TimeUnits(7).UnitName = ChrW(&HB5) & "s"
        UnitCatalog.UnitTables.TimeUnits(7).ConversionFactor = 1000000
        UnitCatalog.UnitTables.TimeUnits(8).UnitName = "ns"
        UnitCatalog.UnitTables.TimeUnits(8).ConversionFactor = 1000000000

    End Sub


    ''' <summary>
    ''' Runs FillUnitTable, then BuildUnitConvertor. The radio handlers and Convert read the arrays
    ''' BuildUnitConvertor creates, so anything that raises them before this point depends on
    ''' whatever UnitCatalog already holds.
    ''' </summary>
    Private Sub FrmUnits22_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.FillUnitTable()
        BuildUnitConvertor()

    End Sub

    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkButton.Click
        ' Close raises FormClosing, which hides the notification and disposes the form.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the first checked radio in this chain is handled; if none is checked, nothing changes.
    ''' J and K start at 0 and take the index of the last entry whose name equals the combo text, so
    ''' an unmatched or empty text falls back to entry 0. Val reads the leading number of ValueBox
    ''' and returns 0 when there is none, giving a result of 0. The Double result is converted to
    ''' text when assigned to ResultBox.
    ''' </summary>
    Public Sub Convert()
        Dim I, J, K As Integer
        If MassRadio.Checked Then
            For I = 0 To UnitCatalog.UnitTables.MassUnits.Length - 1
                If SourceUnitCombo.Text = UnitCatalog.UnitTables.MassUnits(I).UnitName Then J = I
                If TargetUnitCombo.Text = UnitCatalog.UnitTables.MassUnits(I).UnitName Then K = I
            Next
            ' For example, 5 kg to g gives 5 × 1000 / 1 = 5000, and 1000 g to kg gives 1000 × 1 /
            ' 1000 = 1.
            ResultBox.Text = Val(ValueBox.Text) * UnitCatalog.UnitTables.MassUnits(K).ConversionFactor / UnitCatalog.UnitTables.MassUnits(J).ConversionFactor
        ElseIf LengthRadio.Checked Then
            For I = 0 To UnitCatalog.UnitTables.FLUnits.Length - 1
                If SourceUnitCombo.Text = UnitCatalog.UnitTables.FLUnits(I).UnitName Then J = I
                If TargetUnitCombo.Text = UnitCatalog.UnitTables.FLUnits(I).UnitName Then K = I
            Next
            ResultBox.Text = Val(ValueBox.Text) * UnitCatalog.UnitTables.FLUnits(K).ConversionFactor / UnitCatalog.UnitTables.FLUnits(J).ConversionFactor
            ' Only this branch updates SourceNotesBox, from the source unit's comment; under any
            ' other radio the box keeps its previous text.
            SourceNotesBox.Text = UnitCatalog.UnitTables.FLUnits(J).UnitComment
        ElseIf AreaRadio.Checked Then
            For I = 0 To UnitCatalog.UnitTables.AreaUnits.Length - 1
                If SourceUnitCombo.Text = UnitCatalog.UnitTables.AreaUnits(I).UnitName Then J = I
                If TargetUnitCombo.Text = UnitCatalog.UnitTables.AreaUnits(I).UnitName Then K = I
            Next
            ResultBox.Text = Val(ValueBox.Text) * UnitCatalog.UnitTables.AreaUnits(K).ConversionFactor / UnitCatalog.UnitTables.AreaUnits(J).ConversionFactor
        ElseIf VolumeRadio.Checked Then
            For I = 0 To UnitCatalog.UnitTables.VolumeUnits.Length - 1
                If SourceUnitCombo.Text = UnitCatalog.UnitTables.VolumeUnits(I).UnitName Then J = I
                If TargetUnitCombo.Text = UnitCatalog.UnitTables.VolumeUnits(I).UnitName Then K = I
            Next
            ResultBox.Text = Val(ValueBox.Text) * UnitCatalog.UnitTables.VolumeUnits(K).ConversionFactor / UnitCatalog.UnitTables.VolumeUnits(J).ConversionFactor
        ElseIf AccelerationRadio.Checked Then
            For I = 0 To UnitCatalog.UnitTables.AccUnits.Length - 1
                If SourceUnitCombo.Text = UnitCatalog.UnitTables.AccUnits(I).UnitName Then J = I
                If TargetUnitCombo.Text = UnitCatalog.UnitTables.AccUnits(I).UnitName Then K = I
            Next
            ResultBox.Text = Val(ValueBox.Text) * UnitCatalog.UnitTables.AccUnits(K).ConversionFactor / UnitCatalog.UnitTables.AccUnits(J).ConversionFactor
        ElseIf TimeRadio.Checked Then
            For I = 0 To UnitCatalog.UnitTables.TimeUnits.Length - 1
                If SourceUnitCombo.Text = UnitCatalog.UnitTables.TimeUnits(I).UnitName Then J = I
                If TargetUnitCombo.Text = UnitCatalog.UnitTables.TimeUnits(I).UnitName Then K = I
            Next
            ResultBox.Text = Val(ValueBox.Text) * UnitCatalog.UnitTables.TimeUnits(K).ConversionFactor / UnitCatalog.UnitTables.TimeUnits(J).ConversionFactor
        End If
    End Sub

    Private Sub TargetUnitCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TargetUnitCombo.SelectedIndexChanged
        ' Either combo change recomputes. The radio handlers also raise this when they set
        ' SelectedIndex to 0, so a freshly loaded list at once shows entry 0 converted to entry 0,
        ' which equals the input.
        Convert()
    End Sub

    Private Sub SourceUnitCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SourceUnitCombo.SelectedIndexChanged
        Convert()
    End Sub

    ''' <summary>
    ''' Handling CheckedChanged means this runs on uncheck as well as check. Both lists are rebuilt
    ''' from FLUnits in array order, so an item's index matches its array index.
    ''' </summary>
    Private Sub LengthRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LengthRadio.CheckedChanged
        SourceUnitCombo.Items.Clear()
        TargetUnitCombo.Items.Clear()
        For I = 0 To UnitCatalog.UnitTables.FLUnits.Length - 1
            SourceUnitCombo.Items.Add(UnitCatalog.UnitTables.FLUnits(I).UnitName)
            TargetUnitCombo.Items.Add(UnitCatalog.UnitTables.FLUnits(I).UnitName)
        Next
        ' After Clear neither combo has a selection, so each of these two assignments changes the
        ' index and raises SelectedIndexChanged. Convert therefore runs twice, the second time
        ' with both selections in place.
        SourceUnitCombo.SelectedIndex = 0
        TargetUnitCombo.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Same pattern as LengthRadio_CheckedChanged, filled from MassUnits; it runs on both check
    ''' and uncheck.
    ''' </summary>
    Private Sub MassRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MassRadio.CheckedChanged
        SourceUnitCombo.Items.Clear()
        TargetUnitCombo.Items.Clear()
        For I = 0 To UnitCatalog.UnitTables.MassUnits.Length - 1
            SourceUnitCombo.Items.Add(UnitCatalog.UnitTables.MassUnits(I).UnitName)
            TargetUnitCombo.Items.Add(UnitCatalog.UnitTables.MassUnits(I).UnitName)
        Next
        SourceUnitCombo.SelectedIndex = 0
        TargetUnitCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Same pattern, filled from AreaUnits.
    ''' </summary>
    Private Sub AreaRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AreaRadio.CheckedChanged
        SourceUnitCombo.Items.Clear()
        TargetUnitCombo.Items.Clear()
        For I = 0 To UnitCatalog.UnitTables.AreaUnits.Length - 1
            SourceUnitCombo.Items.Add(UnitCatalog.UnitTables.AreaUnits(I).UnitName)
            TargetUnitCombo.Items.Add(UnitCatalog.UnitTables.AreaUnits(I).UnitName)
        Next
        SourceUnitCombo.SelectedIndex = 0
        TargetUnitCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Same pattern, filled from the six VolumeUnits entries and running on both check and uncheck.
    ''' </summary>
    Private Sub VolumeRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VolumeRadio.CheckedChanged
        SourceUnitCombo.Items.Clear()
        TargetUnitCombo.Items.Clear()
        For I = 0 To UnitCatalog.UnitTables.VolumeUnits.Length - 1
            SourceUnitCombo.Items.Add(UnitCatalog.UnitTables.VolumeUnits(I).UnitName)
            TargetUnitCombo.Items.Add(UnitCatalog.UnitTables.VolumeUnits(I).UnitName)
        Next
        SourceUnitCombo.SelectedIndex = 0
        TargetUnitCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Same pattern, filled from the six AccUnits entries, so both lists start on g.
    ''' </summary>
    Private Sub AccelerationRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccelerationRadio.CheckedChanged
        SourceUnitCombo.Items.Clear()
        TargetUnitCombo.Items.Clear()
        For I = 0 To UnitCatalog.UnitTables.AccUnits.Length - 1
            SourceUnitCombo.Items.Add(UnitCatalog.UnitTables.AccUnits(I).UnitName)
            TargetUnitCombo.Items.Add(UnitCatalog.UnitTables.AccUnits(I).UnitName)
        Next
        SourceUnitCombo.SelectedIndex = 0
        TargetUnitCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Same pattern, filled from TimeUnits.
    ''' </summary>
    Private Sub TimeRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimeRadio.CheckedChanged
        SourceUnitCombo.Items.Clear()
        TargetUnitCombo.Items.Clear()
        For I = 0 To UnitCatalog.UnitTables.TimeUnits.Length - 1
            SourceUnitCombo.Items.Add(UnitCatalog.UnitTables.TimeUnits(I).UnitName)
            TargetUnitCombo.Items.Add(UnitCatalog.UnitTables.TimeUnits(I).UnitName)
        Next
        SourceUnitCombo.SelectedIndex = 0
        TargetUnitCombo.SelectedIndex = 0
    End Sub

    Private Sub RadioGroup_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioGroup.Enter

    End Sub
End Class
