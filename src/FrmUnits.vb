' Converts a number typed into ValueText from one unit to another within a chosen category, and
' shows the result in ResultText. BuildUnitConvertor runs on Load and fills the shared arrays
' dbUnitConvertorData through dbUnitConvertorData6. In each array, every unit carries a factor
' that counts how many of that unit make one of the array's first unit. A category radio refills
' both combos from one array and selects the first item. Each combo change calls Convert, which
' looks up both selected names and scales the value by the ratio of their factors. The arrays must
' be built before any radio handler or Convert reads them.
Imports UnitCatalog.UnitTables

Public Class FrmUnits

    Private sUnitText As String

    ''' <summary>
    ''' StatusNotifier.HideNotification() runs before the form is disposed.
    ''' </summary>
    Private Sub FrmUnits_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        StatusNotifier.HideNotification()
        ' Dispose is called inside FormClosing, after the notification is hidden, so the form's
        ' resources are released when it closes.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Each ReDim without Preserve replaces the whole array, so calling this again resets every
    ''' table to these entries. Each dValue is the amount of that unit in one base unit, where the
    ''' base unit is the entry at index 0 with dValue 1. Convert divides by these factors, so a zero
    ''' dValue must never be added.
    ''' </summary>
    Public Sub BuildUnitConvertor()
        ' Length table with ten entries, indices 0 to 9, and Meters as its base unit.
        ReDim dbUnitConvertorData(9)
        dbUnitConvertorData(0).sUnit = "Meters"
        dbUnitConvertorData(0).dValue = 1
        dbUnitConvertorData(0).sDescript = "Meters"

        ' The description is copied from the unit name, so NotesBox shows the same text that the
        ' combo shows.
        dbUnitConvertorData(1).sUnit = Chr(165) & "m"
        dbUnitConvertorData(1).dValue = 100
        dbUnitConvertorData(1).sDescript = dbUnitConvertorData(1).sUnit

        dbUnitConvertorData(2).sUnit = "Kilometers"
        dbUnitConvertorData(2).dValue = 0.001
        dbUnitConvertorData(2).sDescript = "Kilometers"

        dbUnitConvertorData(3).sUnit = "Inches"
        ' Dividing by 0.0254 gives inches per meter, since 1 inch is 0.0254 m, which is about
        ' 39.37.
        dbUnitConvertorData(3).dValue = 1 / (0.0254)
        dbUnitConvertorData(3).sDescript = "Inches"

        dbUnitConvertorData(4).sUnit = "Feet"
        ' Feet, Mils and Nanometers get no sDescript, so the Notes text for them is whatever that
        ' field holds by default.
        dbUnitConvertorData(4).dValue = 3.2808398950131235

        dbUnitConvertorData(5).sUnit = "Mils"
        dbUnitConvertorData(5).dValue = 1 / (0.0000254)

        dbUnitConvertorData(6).sUnit = "Yards"
        dbUnitConvertorData(6).dValue = 1.0936132983377078
        dbUnitConvertorData(6).sDescript = "yd"

        dbUnitConvertorData(7).sUnit = "Miles"
        dbUnitConvertorData(7).dValue = 0.0006213711922373339
        dbUnitConvertorData(7).sDescript = "mi"

        dbUnitConvertorData(8).sUnit = "Nautical Miles"
        dbUnitConvertorData(8).dValue = 0.0005399568034557236
        dbUnitConvertorData(8).sDescript = "nm"

        dbUnitConvertorData(9).sUnit = "Nanometers"
        dbUnitConvertorData(9).dValue = 1000000000.0

        ' Six entries with Pascals as the base unit. The AreaRadio handler and the Area branch of
        ' Convert read this array.
        ReDim dbUnitConvertorData2(5)
        dbUnitConvertorData2(0).sUnit = "Pascals"
        dbUnitConvertorData2(0).dValue = 1
        dbUnitConvertorData2(1).sUnit = "dyne/CM2"
        dbUnitConvertorData2(1).dValue = 10
        dbUnitConvertorData2(2).sUnit = "MicroBar"
        dbUnitConvertorData2(2).dValue = 10
        dbUnitConvertorData2(3).sUnit = "mmh2o"
        dbUnitConvertorData2(3).dValue = 0.10197162129779283
        dbUnitConvertorData2(4).sUnit = "PSF"
        dbUnitConvertorData2(4).dValue = 0.020885434233150126
        dbUnitConvertorData2(5).sUnit = "MegaPascals"
        dbUnitConvertorData2(5).dValue = 0.000001

        ' Six entries with Newtons as the base unit. The VolumeRadio handler and the Volume branch
        ' of Convert read this array.
        ReDim dbUnitConvertorData3(5)
        dbUnitConvertorData3(0).sUnit = "Newtons"
        dbUnitConvertorData3(0).dValue = 1
        dbUnitConvertorData3(1).sUnit = "dynes"
        dbUnitConvertorData3(1).dValue = 100000
        dbUnitConvertorData3(2).sUnit = "KiloNewtons"
        dbUnitConvertorData3(2).dValue = 0.001
        dbUnitConvertorData3(3).sUnit = "PoundsForce"
        dbUnitConvertorData3(3).dValue = 0.22480894309971047
        dbUnitConvertorData3(4).sUnit = "OuncesForce"
        dbUnitConvertorData3(4).dValue = 3.5969430895953675
        dbUnitConvertorData3(5).sUnit = "MilliNewtons"
        dbUnitConvertorData3(5).dValue = 1000

        ' Nineteen entries with Kilograms as the base unit. Some names appear twice, such as
        ' Decagrams at indices 3 and 12. Both copies carry the same factor, so a lookup gives the
        ' same result whichever copy matches.
        ReDim dbUnitConvertorData4(18)
        dbUnitConvertorData4(0).sUnit = "Kilograms"
        dbUnitConvertorData4(0).dValue = 1
        dbUnitConvertorData4(0).sDescript = "kgm"
        dbUnitConvertorData4(1).sUnit = "Grams"
        dbUnitConvertorData4(1).dValue = 1000
        dbUnitConvertorData4(2).sUnit = "MilliGrams"
        dbUnitConvertorData4(2).dValue = 1000000
        dbUnitConvertorData4(3).sUnit = "Decagrams"
        dbUnitConvertorData4(3).dValue = 100
        dbUnitConvertorData4(4).sUnit = "Centigrams"
        dbUnitConvertorData4(4).dValue = 100000
        dbUnitConvertorData4(5).sUnit = "Milligrams"
        dbUnitConvertorData4(5).dValue = 1000000
        dbUnitConvertorData4(6).sUnit = "Slugs"
        dbUnitConvertorData4(6).dValue = 0.06852176585679175
        dbUnitConvertorData4(7).sUnit = "Ounces"
        ' Dividing by 0.028349523125 gives ounces per kilogram, which is about 35.27.
        dbUnitConvertorData4(7).dValue = 1 / (0.028349523125)
        dbUnitConvertorData4(8).sUnit = "Pounds"
        dbUnitConvertorData4(8).dValue = 2.2046226218487757
        dbUnitConvertorData4(9).sUnit = "MegaGrams"
        dbUnitConvertorData4(9).dValue = 0.001
        dbUnitConvertorData4(10).sUnit = "MetricTons"
        dbUnitConvertorData4(10).dValue = 0.001
        dbUnitConvertorData4(11).sUnit = "Hectograms"
        dbUnitConvertorData4(11).dValue = 10
        dbUnitConvertorData4(12).sUnit = "Decagrams"
        dbUnitConvertorData4(12).dValue = 100
        dbUnitConvertorData4(13).sUnit = "ShortTon"
        dbUnitConvertorData4(13).dValue = 0.001102311310924388
        dbUnitConvertorData4(14).sUnit = "LongTon"
        dbUnitConvertorData4(14).dValue = 0.0009842065276110606
        dbUnitConvertorData4(15).sUnit = "Stone"
        dbUnitConvertorData4(15).dValue = 1 / (6.35029318)
        dbUnitConvertorData4(16).sUnit = "TonForce"
        dbUnitConvertorData4(16).dValue = 0.001102311310924388
        dbUnitConvertorData4(17).sUnit = "KilogramsForce"
        dbUnitConvertorData4(17).dValue = 1
        dbUnitConvertorData4(18).sUnit = "OuncesForce"
        dbUnitConvertorData4(18).dValue = 35.273368606701936


        ' Six entries with Meters as the base unit. The ForceRadio handler and the Force branch of
        ' Convert read this array.
        ReDim dbUnitConvertorData5(5)

        dbUnitConvertorData5(0).sUnit = "Meters"
        dbUnitConvertorData5(0).dValue = 1
        dbUnitConvertorData5(1).sUnit = "Centimeters"
        dbUnitConvertorData5(1).dValue = 100
        dbUnitConvertorData5(2).sUnit = "Decimeters"
        dbUnitConvertorData5(2).dValue = 10
        dbUnitConvertorData5(3).sUnit = "Inches"
        dbUnitConvertorData5(3).dValue = 1 / (0.0254)
        dbUnitConvertorData5(4).sUnit = "FeetPerSecondSquared"
        dbUnitConvertorData5(4).dValue = 3.2808398950131235
        dbUnitConvertorData5(5).sUnit = "Milimeters"
        dbUnitConvertorData5(5).dValue = 1000


        ' Time table with nine entries and Days as the base unit. Each finer unit multiplies the
        ' one above it, for example 24 hours times 60 gives 1440 minutes.
        ReDim dbUnitConvertorData6(8)

        dbUnitConvertorData6(0).sUnit = "Days"
        dbUnitConvertorData6(0).dValue = 1
        dbUnitConvertorData6(1).sUnit = "Hours"
        dbUnitConvertorData6(1).dValue = 24
        dbUnitConvertorData6(2).sUnit = "Minutes"
        dbUnitConvertorData6(2).dValue = 1440
        dbUnitConvertorData6(3).sUnit = "Seconds"
        dbUnitConvertorData6(3).dValue = 86400
        dbUnitConvertorData6(4).sUnit = "MilliSeconds"
        dbUnitConvertorData6(4).dValue = 86400000
        dbUnitConvertorData6(5).sUnit = "MicroSeconds"
        dbUnitConvertorData6(5).dValue = 86400000000.0
        dbUnitConvertorData6(6).sUnit = "NanoSeconds"
        dbUnitConvertorData6(6).dValue = 86400000000000.0
        dbUnitConvertorData6(7).sUnit = "Weeks"
        ' Coarser units than the base get fractions. Converting 2 Weeks to Days gives 2 × 1 /
        ' (1/7) = 14.
        dbUnitConvertorData6(7).dValue = 1 / 7
        dbUnitConvertorData6(8).sUnit = "Years"
        dbUnitConvertorData6(8).dValue = 1 / 365.25
    End Sub

    Private Sub FrmUnits_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The tables are built here, at Load, before the user can pick a category.
        BuildUnitConvertor()
    End Sub


    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    ' Sub All:
    ' Enter A Value
    ' Unit A
    ' Convert
    ' View Value 

    Public Sub Convert()
        Dim iFrom As Integer
        Dim iTo As Integer

        ' Only the first checked radio in this chain is used. If none is checked, nothing is
        ' written.
        If MassRadio.Checked = True Then
            For i As Integer = 0 To dbUnitConvertorData4.Length - 1
                If FromUnitCombo.Text = (dbUnitConvertorData4(i).sUnit) Then
                    iFrom = i
                End If
                If ToUnitCombo.Text = (dbUnitConvertorData4(i).sUnit) Then
                    iTo = i
                End If

            Next

            ' Example: 3 Pounds to Kilograms gives 3 × 1 / 2.2046226218487757 ≈ 1.3608.
            ResultText.Text = Val(ValueText.Text) * dbUnitConvertorData4(iTo).dValue / dbUnitConvertorData4(iFrom).dValue

        ElseIf LengthRadio.Checked = True Then
            For i As Integer = 0 To dbUnitConvertorData.Length - 1
                If FromUnitCombo.Text = (dbUnitConvertorData(i).sUnit) Then
                    iFrom = i
                End If
                If ToUnitCombo.Text = (dbUnitConvertorData(i).sUnit) Then
                    iTo = i
                End If

            Next

            ' Example: 5 Kilometers to Meters gives 5 × 1 / 0.001 = 5000. Meters to Feet
            ' multiplies by 3.2808398950131235.
            ResultText.Text = Val(ValueText.Text) * dbUnitConvertorData(iTo).dValue / dbUnitConvertorData(iFrom).dValue
            ' Only the length branch updates NotesBox, and it shows the description of the source
            ' unit. Other categories leave the previous note in place.
            NotesBox.Text = dbUnitConvertorData(iFrom).sDescript

        ElseIf AreaRadio.Checked = True Then
            For i As Integer = 0 To dbUnitConvertorData2.Length - 1
                If FromUnitCombo.Text = (dbUnitConvertorData2(i).sUnit) Then
                    iFrom = i
                End If
                If ToUnitCombo.Text = (dbUnitConvertorData2(i).sUnit) Then
                    iTo = i
                End If

            Next
            ' Same lookup and ratio as the other branches, using the dbUnitConvertorData2 factors.
            ResultText.Text = Val(ValueText.Text) * dbUnitConvertorData2(iTo).dValue / dbUnitConvertorData2(iFrom).dValue

        ElseIf VolumeRadio.Checked = True Then
            For i As Integer = 0 To dbUnitConvertorData3.Length - 1
                If FromUnitCombo.Text = (dbUnitConvertorData3(i).sUnit) Then
                    iFrom = i
                End If
                If ToUnitCombo.Text = (dbUnitConvertorData3(i).sUnit) Then
                    iTo = i
                End If

            Next
            ' Same lookup and ratio, using the dbUnitConvertorData3 factors, for example 1
            ' KiloNewtons to Newtons gives 1 × 1 / 0.001 = 1000.
            ResultText.Text = Val(ValueText.Text) * dbUnitConvertorData3(iTo).dValue / dbUnitConvertorData3(iFrom).dValue

        ElseIf ForceRadio.Checked = True Then
            For i As Integer = 0 To dbUnitConvertorData5.Length - 1
                If FromUnitCombo.Text = (dbUnitConvertorData5(i).sUnit) Then
                    iFrom = i
                End If
                If ToUnitCombo.Text = (dbUnitConvertorData5(i).sUnit) Then
                    iTo = i
                End If

            Next
            ' Same lookup and ratio, using the dbUnitConvertorData5 factors.
            ResultText.Text = Val(ValueText.Text) * dbUnitConvertorData5(iTo).dValue / dbUnitConvertorData5(iFrom).dValue
        ElseIf TimeRadio.Checked = True Then
            For i As Integer = 0 To dbUnitConvertorData6.Length - 1
                If FromUnitCombo.Text = (dbUnitConvertorData6(i).sUnit) Then
                    iFrom = i
                End If
                If ToUnitCombo.Text = (dbUnitConvertorData6(i).sUnit) Then
                    iTo = i
                End If

            Next
            ' Example: 3 Hours to Minutes gives 3 × 1440 / 24 = 180.
            ResultText.Text = Val(ValueText.Text) * dbUnitConvertorData6(iTo).dValue / dbUnitConvertorData6(iFrom).dValue
        End If
    End Sub

    Private Sub ToUnitCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToUnitCombo.SelectedIndexChanged
        ' Any change of the target unit recomputes at once, so there is no separate convert button
        ' in this flow.
        Convert()
    End Sub

    Private Sub FromUnitCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromUnitCombo.SelectedIndexChanged
        Convert()
    End Sub



    ''' <summary>
    ''' The handler does not test Checked, so it runs both when this radio is checked and when it is
    ''' unchecked, and each run refills the combos. Setting SelectedIndex raises
    ''' SelectedIndexChanged, which runs Convert.
    ''' </summary>
    Private Sub LengthRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LengthRadio.CheckedChanged
        FromUnitCombo.Items.Clear()
        ToUnitCombo.Items.Clear()
        For i As Integer = 0 To dbUnitConvertorData.Length - 1
            FromUnitCombo.Items.Add(dbUnitConvertorData(i).sUnit)
            ToUnitCombo.Items.Add(dbUnitConvertorData(i).sUnit)
        Next
        ' Setting From first runs Convert while To has no selection yet. After both are set to 0,
        ' from and to are the same unit, so the result equals the input.
        FromUnitCombo.SelectedIndex = 0
        ToUnitCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Refills both combos with the mass names, duplicates included, so a name can appear twice in
    ''' the list.
    ''' </summary>
    Private Sub MassRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MassRadio.CheckedChanged
        FromUnitCombo.Items.Clear()
        ToUnitCombo.Items.Clear()
        For i As Integer = 0 To dbUnitConvertorData4.Length - 1
            FromUnitCombo.Items.Add(dbUnitConvertorData4(i).sUnit)
            ToUnitCombo.Items.Add(dbUnitConvertorData4(i).sUnit)
        Next
        FromUnitCombo.SelectedIndex = 0
        ToUnitCombo.SelectedIndex = 0
    End Sub


    ''' <summary>
    ''' Lists the dbUnitConvertorData2 names, which the Area branch of Convert searches.
    ''' </summary>
    Private Sub AreaRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AreaRadio.CheckedChanged
        FromUnitCombo.Items.Clear()
        ToUnitCombo.Items.Clear()
        For i As Integer = 0 To dbUnitConvertorData2.Length - 1
            FromUnitCombo.Items.Add(dbUnitConvertorData2(i).sUnit)
            ToUnitCombo.Items.Add(dbUnitConvertorData2(i).sUnit)
        Next
        FromUnitCombo.SelectedIndex = 0
        ToUnitCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Lists the dbUnitConvertorData3 names, which the Volume branch of Convert searches.
    ''' </summary>
    Private Sub VolumeRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VolumeRadio.CheckedChanged
        FromUnitCombo.Items.Clear()
        ToUnitCombo.Items.Clear()
        For i As Integer = 0 To dbUnitConvertorData3.Length - 1
            FromUnitCombo.Items.Add(dbUnitConvertorData3(i).sUnit)
            ToUnitCombo.Items.Add(dbUnitConvertorData3(i).sUnit)
        Next
        FromUnitCombo.SelectedIndex = 0
        ToUnitCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Lists the dbUnitConvertorData5 names, which the Force branch of Convert searches.
    ''' </summary>
    Private Sub ForceRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ForceRadio.CheckedChanged
        FromUnitCombo.Items.Clear()
        ToUnitCombo.Items.Clear()
        For i As Integer = 0 To dbUnitConvertorData5.Length - 1
            FromUnitCombo.Items.Add(dbUnitConvertorData5(i).sUnit)
            ToUnitCombo.Items.Add(dbUnitConvertorData5(i).sUnit)
        Next
        FromUnitCombo.SelectedIndex = 0
        ToUnitCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Lists the time units in table order, so Days is selected first in both combos.
    ''' </summary>
    Private Sub TimeRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimeRadio.CheckedChanged
        FromUnitCombo.Items.Clear()
        ToUnitCombo.Items.Clear()
        For i As Integer = 0 To dbUnitConvertorData6.Length - 1
            FromUnitCombo.Items.Add(dbUnitConvertorData6(i).sUnit)
            ToUnitCombo.Items.Add(dbUnitConvertorData6(i).sUnit)
        Next
        FromUnitCombo.SelectedIndex = 0
        ToUnitCombo.SelectedIndex = 0
    End Sub

    Private Sub RadioGroup_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioGroup.Enter

    End Sub

End Class
