''' <summary>
''' The materials and sections dialog (Model, Materials and sections). Add, Modify and Remove act on the model at once; a
''' material or section that an element uses is not removed. txtA and txtIyy are the boxes that
''' frmSectionPropertiesCalculator fills through its MaterialsSectionsForm. On closing after a change the main
''' window records the history and redraws.
''' </summary>
Public Class frmMaterialsSections

    Private _changed As Boolean

    ''' <summary>
    ''' The form is kept between openings (the My.Forms default instance), so the lists are read
    ''' from the model each time it is shown.
    ''' </summary>
    Private Sub frmMaterialsSections_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            _changed = False
            FillLists()
        End If
    End Sub

    Private Sub frmMaterialsSections_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If _changed Then StatusNotifier.UpdateDrawing()
        _changed = False
    End Sub

    Private Sub FillLists()
        Dim m As ModelAndAnalysis.ModelStructure = ModelAndAnalysis.Model
        MaterialsList.Items.Clear()
        For k As Integer = 1 To CInt(m.NumMATERIALS)
            MaterialsList.Items.Add(CStr(k) & "  " & m.Material(k - 1).Name & "   (" & m.Material(k - 1).Density.ToString & ", " & m.Material(k - 1).E.ToString & ")")
        Next
        SectionsList.Items.Clear()
        For k As Integer = 1 To CInt(m.NumSECTIONS)
            SectionsList.Items.Add(CStr(k) & "  " & m.Section(k - 1).Name & "   (" & m.Section(k - 1).Area.ToString & ", " & m.Section(k - 1).I.ToString & ")")
        Next
    End Sub

    ''' <summary>
    ''' Both boxes as numbers, or False after telling the user.
    ''' </summary>
    Private Function ReadNumbers(ByVal box1 As TextBox, ByVal box2 As TextBox, ByRef value1 As Double, ByRef value2 As Double) As Boolean
        If Double.TryParse(box1.Text, value1) AndAlso Double.TryParse(box2.Text, value2) Then Return True
        StatusNotifier.ShowNotification(StatusLabel, "Enter numbers in both value boxes.", StatusNotifier.NotificationKind.Warning, 4)
        Return False
    End Function

    Private Sub MaterialsList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaterialsList.SelectedIndexChanged
        If MaterialsList.SelectedIndex < 0 Then Exit Sub
        Dim material As ModelAndAnalysis.ModelStructure.MaterialStructure = ModelAndAnalysis.Model.Material(MaterialsList.SelectedIndex)
        MatNameTextBox.Text = material.Name
        txtDensity.Text = material.Density.ToString
        txtE.Text = material.E.ToString
    End Sub

    Private Sub SectionsList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SectionsList.SelectedIndexChanged
        If SectionsList.SelectedIndex < 0 Then Exit Sub
        Dim section As ModelAndAnalysis.ModelStructure.SectionStructure = ModelAndAnalysis.Model.Section(SectionsList.SelectedIndex)
        SecNameTextBox.Text = section.Name
        txtA.Text = section.Area.ToString
        txtIyy.Text = section.I.ToString
    End Sub

    Private Sub AddMaterialButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddMaterialButton.Click
        Dim density, elasticity As Double
        If Not ReadNumbers(txtDensity, txtE, density, elasticity) Then Exit Sub
        ModelAndAnalysis.Model.AddMaterial(MatNameTextBox.Text, density, elasticity)
        _changed = True
        FillLists()
    End Sub

    Private Sub ModifyMaterialButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModifyMaterialButton.Click
        Dim index As Integer = MaterialsList.SelectedIndex
        Dim density, elasticity As Double
        If index < 0 OrElse Not ReadNumbers(txtDensity, txtE, density, elasticity) Then Exit Sub
        ModelAndAnalysis.Model.Material(index).Name = MatNameTextBox.Text
        ModelAndAnalysis.Model.Material(index).Density = density
        ModelAndAnalysis.Model.Material(index).E = elasticity
        ModelAndAnalysis.Model.Analyzed = False
        _changed = True
        FillLists()
        MaterialsList.SelectedIndex = index
    End Sub

    Private Sub RemoveMaterialButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveMaterialButton.Click
        If MaterialsList.SelectedIndex < 0 Then Exit Sub
        If ModelAndAnalysis.Model.IsMaterialInUse(MaterialsList.SelectedIndex + 1) Then
            StatusNotifier.ShowNotification(StatusLabel, "Elements use this material: it can't be removed.", StatusNotifier.NotificationKind.Warning, 4)
            Exit Sub
        End If
        ModelAndAnalysis.Model.RemoveMaterial(MaterialsList.SelectedIndex + 1)
        _changed = True
        FillLists()
    End Sub

    Private Sub AddSectionButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddSectionButton.Click
        Dim area, inertia As Double
        If Not ReadNumbers(txtA, txtIyy, area, inertia) Then Exit Sub
        ModelAndAnalysis.Model.AddSection(SecNameTextBox.Text, area, inertia)
        _changed = True
        FillLists()
    End Sub

    Private Sub ModifySectionButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModifySectionButton.Click
        Dim index As Integer = SectionsList.SelectedIndex
        Dim area, inertia As Double
        If index < 0 OrElse Not ReadNumbers(txtA, txtIyy, area, inertia) Then Exit Sub
        ModelAndAnalysis.Model.Section(index).Name = SecNameTextBox.Text
        ModelAndAnalysis.Model.Section(index).Area = area
        ModelAndAnalysis.Model.Section(index).I = inertia
        ModelAndAnalysis.Model.Analyzed = False
        _changed = True
        FillLists()
        SectionsList.SelectedIndex = index
    End Sub

    Private Sub RemoveSectionButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveSectionButton.Click
        If SectionsList.SelectedIndex < 0 Then Exit Sub
        If ModelAndAnalysis.Model.IsSectionInUse(SectionsList.SelectedIndex + 1) Then
            StatusNotifier.ShowNotification(StatusLabel, "Elements use this section: it can't be removed.", StatusNotifier.NotificationKind.Warning, 4)
            Exit Sub
        End If
        ModelAndAnalysis.Model.RemoveSection(SectionsList.SelectedIndex + 1)
        _changed = True
        FillLists()
    End Sub

    ''' <summary>
    ''' The calculator writes the area and inertia it computes into txtA and txtIyy; Add or Modify
    ''' then puts them into the model.
    ''' </summary>
    Private Sub CalculatorButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculatorButton.Click
        Dim calculator As New frmSectionPropertiesCalculator
        calculator.MaterialsSectionsForm = Me
        calculator.ShowDialog()
        ' The calculator disposes itself while shown modally; under Mono that leaves this dialog
        ' disabled.
        Me.Enabled = True
    End Sub

End Class
