Imports System.IO
Imports ZalroVio.ModelAndAnalysis

''' <summary>
''' The tool dialogs as the main window opens them (My.Forms, shown modally): body
''' loads, the unit converter, DXF import, and the section properties calculator.
''' </summary>
Public Class ToolFormsTests

    ''' <summary>The dialogs open over the main window, so each test starts with it shown.</summary>
    Public Sub New()
        ' xUnit builds a new instance for every test, so this check lets only the first test show
        ' the window and run its Load.
        Dim main As frmMain = ZalroVio.My.Forms.frmMain
        If main.Visible Then Exit Sub
        ' Its first Load takes the test host's first argument for a model file and reports it missing.
        Dim closer As New Timer With {.Interval = 200}
        ' Show runs Load at once, and the report it raises is modal, so this timer closes it by
        ' ticking inside that report's message loop.
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                        If f.Modal Then f.Close()
                                    Next
                                End Sub
        closer.Start()
        main.Show()
        ' Stopped once Show returns, so later dialogs are left to the tests.
        closer.Stop()
    End Sub

    ''' <summary>Shows form modally, runs action once it is shown, closes it if still open.</summary>
    Private Shared Sub WhileShown(form As Form, action As Action)
        Dim failure As Exception = Nothing
        ' BeginInvoke defers action until the Shown handler has returned and the modal loop is
        ' running, so action can drive the form as a user would.
        AddHandler form.Shown, Sub() form.BeginInvoke(Sub()
                                                          Try
                                                              action()
                                                          Catch ex As Exception
                                                              ' An exception inside the posted callback would not
                                                              ' reach the test, so it is kept and rethrown once
                                                              ' ShowDialog returns, with the original as inner
                                                              ' exception.
                                                              failure = ex
                                                          End Try
                                                          ' Closing here lets ShowDialog return even when
                                                          ' action left the form open.
                                                          If Not form.IsDisposed Then form.Close()
                                                      End Sub)
        form.ShowDialog()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Answers the next file dialog with fileName (the dialog's own name box and Open button).</summary>
    Private Shared Sub AnswerFileDialog(fileName As String)
        ' Must be started before the click that opens the dialog, because that click does not
        ' return until the dialog closes.
        Dim poll As New Timer With {.Interval = 200}
        AddHandler poll.Tick, Sub()
                                  For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                      Dim controls As New List(Of Control)
                                      ' Breadth-first walk over every nested control of each open
                                      ' form, since the name box and button may sit inside
                                      ' containers.
                                      Dim pending As New Queue(Of Control)({f})
                                      While pending.Count > 0
                                          For Each c As Control In pending.Dequeue().Controls
                                              controls.Add(c) : pending.Enqueue(c)
                                          Next
                                      End While
                                      Dim nameBox As ComboBox = controls.OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                      ' Ampersands are removed so a mnemonic such as "&Open" still
                                      ' matches.
                                      Dim openButton As Button = controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Open")
                                      If nameBox IsNot Nothing AndAlso openButton IsNot Nothing Then
                                          ' Stopped before answering, so the dialog is answered
                                          ' only once.
                                          poll.Stop()
                                          nameBox.Text = fileName
                                          openButton.PerformClick()
                                      End If
                                  Next
                              End Sub
        poll.Start()
    End Sub

    ''' <summary>A 4 m cantilever fixed at node 1, one element of density 7850 and area 0.01.</summary>
    Private Shared Sub CantileverModel()
        ' Replaces the program's current model, so each test starts from this cantilever whatever
        ' an earlier test left.
        Model = New ModelStructure()
        Model.AddMaterial("S", 7850, 210000000000.0)
        Model.AddSection("P", 0.01, 0.0001)
        Model.AddNode(0, 0)
        Model.AddNode(4, 0)
        Model.AddElement(1, 1, 1, 2, False, False)
        Model.Constraint(0).DXCon = True
        Model.Constraint(0).DYCon = True
        Model.Constraint(0).RZCon = True
    End Sub

    <Fact>
    Public Sub BodyLoadsAddSelfWeightToTheReactions()
        CantileverModel()
        Model.RunAnalysis()
        ' With no loads and no acceleration yet, the vertical reaction at the fixed node is zero
        ' to six decimals.
        Assert.Equal(0, Model.RESULTSConstraintSpringReactionsMAT(0, 1), 6)

        Dim form As frmBodyLoads = ZalroVio.My.Forms.frmBodyLoads
        WhileShown(form, Sub()
                             ' The text uses a comma as its decimal separator, and the assertion
                             ' requires it to be read as -9.81.
                             form.AccelYTextBox.Text = "-9,81"
                             ' ValidateChildren raises the validation events through which the
                             ' box's value reaches the model.
                             form.ValidateChildren()
                             Assert.Equal(-9.81, Model.AccelerationY)
                             form.CloseButton.PerformClick()
                         End Sub)
        ' Changing the acceleration must mark the model as not analyzed, so a fresh analysis is
        ' needed.
        Assert.False(Model.Analyzed)
        Model.RunAnalysis()
        ' Self-weight 7850 × 0.01 × 9.81 × 4 = 3080.34, all carried by the single fixed support.
        Assert.Equal(7850 * 0.01 * 9.81 * 4, Model.RESULTSConstraintSpringReactionsMAT(0, 1), 6)
    End Sub

    <Fact>
    Public Sub ConverterTurnsMetresIntoCentimetresAndKilogramsIntoGrams()
        Dim form As FrmUnits22 = ZalroVio.My.Forms.FrmUnits22
        ' The result box updates on each selection, with no button press: 1 m gives 100 cm and 1
        ' kg gives 1000 g.
        WhileShown(form, Sub()
                             form.LengthRadio.Checked = True
                             form.SourceUnitCombo.SelectedItem = "Meter [m]"
                             form.TargetUnitCombo.SelectedItem = "Centimeter [cm]"
                             Assert.Equal(100, CDbl(form.ResultBox.Text))
                             form.MassRadio.Checked = True
                             form.SourceUnitCombo.SelectedItem = "kg"
                             form.TargetUnitCombo.SelectedItem = "g"
                             Assert.Equal(1000, CDbl(form.ResultBox.Text))
                         End Sub)
    End Sub

    ''' <summary>Imports dxf through the import dialog, into a new model or the current one.</summary>
    Private Shared Sub ImportDxf(dxf As String, newModel As Boolean)
        ' A fixed temp file name, overwritten on each call.
        Dim fileName As String = Path.Combine(Path.GetTempPath(), "toolforms-test.dxf")
        ' Each "|" becomes a line break, so DXF group codes and their values fall on alternate
        ' lines.
        File.WriteAllText(fileName, dxf.Replace("|", vbCrLf))
        Dim form As FrmImportDXF = ZalroVio.My.Forms.FrmImportDXF
        WhileShown(form, Sub()
                             form.LineCheckBox.Checked = newModel
                             ' The answer is armed before BrowseButton is clicked, since the click
                             ' waits on the file dialog.
                             AnswerFileDialog(fileName)
                             form.BrowseButton.PerformClick()
                         End Sub)
        ' The main window must be enabled again once the import dialog has closed.
        Assert.True(ZalroVio.My.Forms.frmMain.Enabled)
    End Sub

    ''' <summary>
    ''' Three LINE entities with start points in codes 10/20/30 and end points in 11/21/31, running
    ''' (0,0)→(4,0)→(4,3)→(0,0), so every end meets another line's start.
    ''' </summary>
    Private Const ThreeLines As String =
        "  0|LINE|  8|0| 10|0.0| 20|0.0| 30|0.0| 11|4.0| 21|0.0| 31|0.0|" &
        "  0|LINE|  8|0| 10|4.0| 20|0.0| 30|0.0| 11|4.0| 21|3.0| 31|0.0|" &
        "  0|LINE|  8|0| 10|4.0| 20|3.0| 30|0.0| 11|0.0| 21|0.0| 31|0.0|"

    <Fact>
    Public Sub DxfLinesBecomeElementsWithSharedNodes()
        ' The cantilever is loaded first so that importing into a new model shows it replaced: the
        ' triangle's three corners plus the polyline's (9,8) give four nodes, and only the lines
        ' become elements, 1-2, 2-3 and 3-1.
        CantileverModel()
        ' A lightweight polyline adds its first vertex as a node.
        ImportDxf("  0|SECTION|  2|HEADER|  9|$ACADVER|  1|AC1009|  0|ENDSEC|  0|SECTION|  2|ENTITIES|" &
                  ThreeLines & "  0|LWPOLYLINE|  8|0| 90|2| 10|9.0| 20|8.0| 10|10.0| 20|8.0|  0|ENDSEC|  0|EOF", True)
        Assert.Equal(4, Model.GetNodeCount())
        Assert.Equal({9.0, 8.0}, {Model.Node(3).X, Model.Node(3).Y})
        Assert.Equal(3, Model.NumELEMENTS)
        Assert.Equal({1L, 2L, 2L, 3L, 3L, 1L}, Model.Element.SelectMany(Function(e) {e.NodeI, e.NodeJ}).ToArray())
        Assert.Equal(3.0, Model.Node(2).Y)
    End Sub

    <Fact>
    Public Sub DxfWithoutEndsecImportsIntoTheCurrentModel()
        ' Into the current model, (0,0) and (4,0) reuse the cantilever's nodes and only (4,3) is
        ' added; the cantilever's element 1-2 stays, and the first line adds a second 1-2.
        CantileverModel()
        ImportDxf("  0|SECTION|  2|ENTITIES|" & ThreeLines, False)
        Assert.Equal(3, Model.GetNodeCount())
        Assert.Equal(4, Model.NumELEMENTS)
        Assert.Equal({1L, 2L, 1L, 2L, 2L, 3L, 3L, 1L}, Model.Element.SelectMany(Function(e) {e.NodeI, e.NodeJ}).ToArray())
    End Sub

    <Fact>
    Public Sub CalculatorPutsRectangleAreaAndInertiaIntoTheSectionsDialog()
        Model = New ModelStructure()
        Dim sections As frmMaterialsSections = ZalroVio.My.Forms.frmMaterialsSections
        WhileShown(sections, Sub()
                                 ' The poll is started before the click, so it can fill in the
                                 ' calculator once that becomes visible.
                                 Dim poll As New Timer With {.Interval = 200}
                                 AddHandler poll.Tick, Sub()
                                                           Dim calc = Application.OpenForms.OfType(Of frmSectionPropertiesCalculator).FirstOrDefault(Function(f) f.Visible)
                                                           If calc Is Nothing Then Exit Sub
                                                           poll.Stop()
                                                           calc.SectionTypeComboBox.SelectedIndex = 2
                                                           calc.FirstDimensionBox.Text = "0.1"
                                                           calc.SecondDimensionBox.Text = "0.2"
                                                           calc.ApplyButton.PerformClick()
                                                       End Sub
                                 poll.Start()
                                 sections.CalculatorButton.PerformClick()
                                 ' 0.1 × 0.2 = 0.02 m²; the inertia is 0.1 × 0.2³ / 12 ≈ 6.667E-5
                                 ' m⁴.
                                 Assert.Equal(0.02, Val(sections.txtA.Text), 8)
                                 Assert.Equal(0.1 * 0.2 ^ 3 / 12, Val(sections.txtIyy.Text), 8)
                             End Sub)
        ' Disposing makes the next My.Forms access create a fresh dialog.
        sections.Dispose()
    End Sub

End Class
