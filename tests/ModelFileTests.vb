Imports System.IO
Imports ZalroVio.ModelAndAnalysis

''' <summary>
''' Constraint and Spring are indexed from 0, while AddElement, SetNodalLoad and SetElementalLoad
''' take numbers counted from 1, so Constraint(0) sits on node 1 and Spring(2) on node 3.
''' </summary>
Public Class ModelFileTests

    ''' <summary>Two materials, two sections, three nodes and two elements with every kind of input.</summary>
    Private Shared Function SampleModel() As ModelStructure
        Dim m As New ModelStructure
        m.AccelerationX = 0.5
        m.AccelerationY = -9.81
        m.AddMaterial("Steel", 7850, 210000000000.0)
        m.AddMaterial("Timber", 500, 11000000000.0)
        m.AddSection("IPE 200", 0.00285, 0.0000194)
        m.AddSection("Rect", 0.02, 0.0000667)
        m.AddNode(0, 0)
        m.AddNode(4, 0)
        m.AddNode(4, 3.5)
        m.Constraint(0).DXCon = True
        m.Constraint(0).DYCon = True
        m.Constraint(0).RZCon = True
        m.Spring(2).DXStif = 1500
        m.Spring(2).RZStif = 250
        ' The two elements differ in material, section and nodes, and their two flags come in
        ' opposite orders, so a swap of any pair when writing or reading makes the models unequal.
        m.AddElement(1, 1, 1, 2, False, True)
        m.AddElement(2, 2, 2, 3, True, False)
        m.SetNodalLoad(2, 10, -20, 5)
        m.SetElementalLoad(2, 1, 2, -3, -4.5)
        Return m
    End Function

    ''' <summary>Runs action, closing each modal message box the program opens meanwhile.</summary>
    Private Shared Sub DismissingMessageBoxes(action As Action)
        ' This Windows Forms timer ticks only while messages are pumped, which a modal loop does,
        ' so it fires while action waits on a dialog.
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    ' ToArray copies the open forms first, because closing a form
                                    ' removes it from the collection being walked.
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                        If f.Modal Then f.Close()
                                    Next
                                End Sub
        closer.Start()
        Try
            action()
        Finally
            ' Stopped in Finally so the timer cannot close dialogs that later code opens.
            closer.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub SavedModelOpensAgainEqual()
        Dim fileName As String = Path.GetTempFileName()
        ModelAndAnalysis.Model = SampleModel()
        ' The view gets distinctive values so the comparison with the reopened view shows they
        ' were written and read back.
        AppState.View.Transform.Scale = 37.5
        AppState.View.Transform.OriginX = 120
        AppState.View.Transform.OriginY = -40
        AppState.View.Results = New AppState.BeamResults With {.DeformationScale = 100, .AxialScale = 0.25, .ShearScale = 0.5, .MomentScale = 0.75, .SymbolSize = 2}
        Dim savedView As AppState.ViewState = AppState.View
        ' ExportModelFile writes the program's current model, which is why SampleModel is assigned
        ' to it first.
        Assert.True(BeamModelIO.ExportModelFile(fileName))

        Dim opened As New ModelStructure
        Dim view As New AppState.ViewState
        Assert.True(BeamModelIO.ImportModelFile(opened, view, False, fileName))

        ' A second SampleModel is built, so the check does not rest on the instance that was
        ' exported.
        Assert.True(opened = SampleModel())
        ' Names are also compared on their own, in order.
        Assert.Equal({"Steel", "Timber"}, opened.Material.Select(Function(x) x.Name))
        Assert.Equal({"IPE 200", "Rect"}, opened.Section.Select(Function(x) x.Name))
        Assert.Equal(savedView, view)
        ModelAndAnalysis.Model.ClearModel()
        File.Delete(fileName)
    End Sub

    <Fact>
    Public Sub FormatOneFileImports()
        ' A format-one file built line by line; the expected model below lists what its values
        ' must yield.
        Dim lines As New List(Of String) From {"4", "12", "4", "13", "4", "", "",
            "1", "", "", "200000000", "0.01", "0.0001", "", "", "2", ""}
        lines.AddRange({"", "0", "0", "1", "1", "1", "0", "0", "0", ""})
        lines.AddRange({"", "4", "0", "0", "0", "0", "0", "-10", "0", ""})
        lines.AddRange({"", "1", "", "", "1", "2", "1", "0", "1", "0", "-5", "", ""})
        lines.AddRange(Enumerable.Repeat("", 38))
        lines.Add("35")
        Dim fileName As String = Path.GetTempFileName()
        File.WriteAllLines(fileName, lines)

        Dim opened As New ModelStructure
        ' A nonzero acceleration is set beforehand, while expected sets none.
        opened.AccelerationY = 3
        ModelAndAnalysis.Model = opened
        ' A zero scale beforehand means the positive scale asserted after the import can only have
        ' been set by the import.
        AppState.View.Transform.Scale = 0
        Assert.True(BeamModelIO.ImportModelFile(opened, AppState.View, False, fileName))
        Assert.True(AppState.View.Transform.Scale > 0)

        Dim expected As New ModelStructure
        expected.AddMaterial("", 0, 200000000)
        expected.AddSection("", 0.01, 0.0001)
        expected.AddNode(0, 0)
        expected.AddNode(4, 0)
        expected.Constraint(0) = New ModelStructure.ConstraintStructure With {.DXCon = True, .DYCon = True, .RZCon = True}
        expected.SetNodalLoad(2, 0, -10, 0)
        expected.AddElement(1, 1, 1, 2, False, True)
        ' The same value at both ends makes a uniform load of -5 along the element.
        expected.SetElementalLoad(1, 0, 0, -5, -5)
        Assert.True(opened = expected)
        ModelAndAnalysis.Model.ClearModel()
        File.Delete(fileName)
    End Sub

    <Fact>
    Public Sub FileOfAnotherKindIsRefused()
        Dim fileName As String = Path.GetTempFileName()
        ' Two lines of comma-separated text, which carry no header of this program.
        File.WriteAllText(fileName, "x,y" & vbNewLine & "1,2" & vbNewLine)
        Dim model As ModelStructure = SampleModel()
        ' A marker path, so the later assertions show that a refused file leaves the current path
        ' untouched.
        AppState.FilePath = "before"

        ' result starts True, so asserting False proves the import itself returned False.
        Dim result As Boolean = True
        DismissingMessageBoxes(Sub() result = BeamModelIO.ImportModelFile(model, AppState.View, True, fileName))

        Assert.False(result)
        Assert.True(model = SampleModel())
        Assert.Equal("before", AppState.FilePath)

        ' This program's own header with a format number that no reader takes.
        ModelAndAnalysis.Model = SampleModel()
        Assert.True(BeamModelIO.ExportModelFile(fileName))
        Dim lines As String() = File.ReadAllLines(fileName)
        ' Only the first character of the fifth line changes, so the rest of the file stays as it
        ' was exported.
        lines(4) = "3" & lines(4).Substring(1)
        File.WriteAllLines(fileName, lines)
        AppState.FilePath = "before"
        DismissingMessageBoxes(Sub() result = BeamModelIO.ImportModelFile(model, AppState.View, True, fileName))
        Assert.False(result)
        Assert.Equal("before", AppState.FilePath)
        ModelAndAnalysis.Model.ClearModel()
        File.Delete(fileName)
    End Sub

    <Fact>
    Public Sub UnsavedChangesFollowSaveOpenAndEdit()
        Dim fileName As String = Path.GetTempFileName()
        ModelAndAnalysis.Model = SampleModel()
        Assert.True(BeamModelIO.ExportModelFile(fileName))
        Assert.False(BeamModelIO.HasUnsavedChanges())

        ModelAndAnalysis.Model.SetNodalLoad(3, 0, -1, 0)
        Assert.True(BeamModelIO.HasUnsavedChanges())

        ' Analyzed is set before reopening, so the assertion after it shows that a successful
        ' import clears it.
        ModelAndAnalysis.Model.Analyzed = True
        Assert.True(BeamModelIO.ImportModelFile(ModelAndAnalysis.Model, AppState.View, False, fileName))
        Assert.False(BeamModelIO.HasUnsavedChanges())
        Assert.False(ModelAndAnalysis.Model.Analyzed)
        ModelAndAnalysis.Model.ClearModel()
        File.Delete(fileName)
    End Sub

End Class
