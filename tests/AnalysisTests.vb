Imports ZalroVio.ModelAndAnalysis

''' <summary>
''' The analysis as the main window runs it (Model.RunAnalysis on the global model), checked
''' against hand formulas. E = 2e8, A = 0.01, I = 1e-4, so EI = 2e4.
''' </summary>
Public Class AnalysisTests

    Private Const EI As Double = 20000.0

    ''' <summary>A new global model with one material (density 7.85) and section, and nodes at the given x, y pairs.</summary>
    Private Shared Sub NewModel(ParamArray xy As Double())
        Model = New ModelStructure()
        Model.AddMaterial("S", 7.85, 200000000.0)
        Model.AddSection("P", 0.01, 0.0001)
        For k As Integer = 0 To xy.Length - 1 Step 2
            Model.AddNode(xy(k), xy(k + 1))
        Next
    End Sub

    Private Shared Sub Support(node As Integer, dx As Boolean, dy As Boolean, rz As Boolean)
        Model.Constraint(node - 1).DXCon = dx
        Model.Constraint(node - 1).DYCon = dy
        Model.Constraint(node - 1).RZCon = rz
    End Sub

    Private Shared Sub Near(expected As Double, actual As Double)
        Assert.True(Math.Abs(expected - actual) <= 0.000001 * Math.Max(1, Math.Abs(expected)), $"expected {expected}, got {actual}")
    End Sub

    <Fact>
    Public Sub CantileverTipLoad()
        NewModel(0, 0, 4, 0)
        Model.AddElement(1, 1, 1, 2, False, False)
        Support(1, True, True, True)
        Model.SetNodalLoad(2, 0, -10, 0)
        Model.RunAnalysis()

        Assert.True(Model.Analyzed)
        Near(-10 * 4 ^ 3 / (3 * EI), Model.RESULTSNodesDisplacementsMAT.Item(1, 1))
        Near(-10 * 2 ^ 2 * (3 * 4 - 2) / (6 * EI), Model.GetDeflectionAt(1, 2).Y)
        Near(40, Model.GetMomentAt(1, 0))
        Near(10, Model.RESULTSConstraintSpringReactionsMAT.Item(0, 1))
        Near(40, Model.RESULTSConstraintSpringReactionsMAT.Item(0, 2))
        Near(0, Model.RESULTSConstraintSpringReactionsMAT.Item(0, 0))

        Model.SubdivideElement(1, 2)
        Assert.False(Model.Analyzed)
    End Sub

    ''' <summary>Pin and roller, q = 3 downward over L = 6: midspan moment qL²/8 (this program's sign: sagging negative), reactions qL/2.</summary>
    <Fact>
    Public Sub SimplySupportedBeamUniformLoad()
        NewModel(0, 0, 6, 0)
        Model.AddElement(1, 1, 1, 2, False, False)
        Support(1, True, True, False)
        Support(2, False, True, False)
        Model.SetElementalLoad(1, 0, 0, -3, -3)
        Model.RunAnalysis()

        Near(-3 * 6 ^ 2 / 8, Model.GetMomentAt(1, 3))
        Near(0, Model.GetShearForceAt(1, 3))
        Near(9, Model.RESULTSConstraintSpringReactionsMAT.Item(0, 1))
        Near(9, Model.RESULTSConstraintSpringReactionsMAT.Item(1, 1))
        Near(-5 * 3 * 6 ^ 4 / (384 * EI), Model.GetDeflectionAt(1, 3).Y)
    End Sub

    ''' <summary>
    ''' A column fixed at its foot, with a beam hinged to its top and resting on a roller. The
    ''' column's moment at the hinge is zero and at its foot H.h; the beam carries qL/2 to the roller.
    ''' </summary>
    <Fact>
    Public Sub FrameWithHinge()
        NewModel(0, 0, 0, 3, 4, 3)
        Model.AddElement(1, 1, 1, 2, False, False)
        Model.AddElement(1, 1, 2, 3, True, False)
        Support(1, True, True, True)
        Support(3, False, True, False)
        Model.SetNodalLoad(2, 5, 0, 0)
        Model.SetElementalLoad(2, 0, 0, -2, -2)
        Model.RunAnalysis()

        Assert.True(Model.Analyzed)
        Near(0, Model.GetMomentAt(1, 3))
        Near(0, Model.GetMomentAt(2, 0))
        Near(15, Math.Abs(Model.GetMomentAt(1, 0)))
        Near(4, Model.RESULTSConstraintSpringReactionsMAT.Item(2, 1))
        Near(-5, Model.RESULTSConstraintSpringReactionsMAT.Item(0, 0))
    End Sub

    ''' <summary>A cantilever whose tip rests on a spring k: d = -P/(3EI/L³ + k), spring reaction -k.d.</summary>
    <Fact>
    Public Sub SpringSupportReaction()
        NewModel(0, 0, 4, 0)
        Model.AddElement(1, 1, 1, 2, False, False)
        Support(1, True, True, True)
        Model.Spring(1).DYStif = 1000
        Model.SetNodalLoad(2, 0, -10, 0)
        Model.RunAnalysis()

        Dim d As Double = -10 / (3 * EI / 4 ^ 3 + 1000)
        Near(d, Model.RESULTSNodesDisplacementsMAT.Item(1, 1))
        Near(-1000 * d, Model.RESULTSConstraintSpringReactionsMAT.Item(1, 1))
        Near(10 + 1000 * d, Model.RESULTSConstraintSpringReactionsMAT.Item(0, 1))
    End Sub

    ''' <summary>An inclined member (3-4-5) on a pin and a roller under gravity: each support takes half the weight.</summary>
    <Fact>
    Public Sub BodyAccelerationGivesSelfWeightReactions()
        NewModel(0, 0, 3, 4)
        Model.AddElement(1, 1, 1, 2, False, False)
        Support(1, True, True, False)
        Support(2, False, True, False)
        Model.AccelerationY = -9.81
        Model.RunAnalysis()

        Dim weight As Double = 7.85 * 0.01 * 9.81 * 5
        Near(weight / 2, Model.RESULTSConstraintSpringReactionsMAT.Item(0, 1))
        Near(weight / 2, Model.RESULTSConstraintSpringReactionsMAT.Item(1, 1))
        Near(-7.85 * 0.01 * 9.81 * 0.6 * 5 ^ 2 / 8, Model.GetMomentAt(1, 2.5))
        Dim sums As Double() = Model.GetTotalResultants()
        Near(0, sums(0)) : Near(0, sums(1)) : Near(0, sums(2))
    End Sub

    <Fact>
    Public Sub ModelWithoutSupportsIsRefused()
        NewModel(0, 0, 4, 0)
        Model.AddElement(1, 1, 1, 2, False, False)
        Model.SetNodalLoad(2, 0, -10, 0)

        Assert.False(Model.ValidateModel())
        Model.RunAnalysis()
        Assert.False(Model.Analyzed)
        Assert.False(String.IsNullOrEmpty(ZalroVio.My.Forms.frmMain.lblStatus.Text))
    End Sub

    ''' <summary>Two elements both hinged at their shared free node: nothing holds its rotation.</summary>
    <Fact>
    Public Sub NodeWithOnlyHingedEndsIsRefused()
        NewModel(0, 0, 2, 0, 4, 0)
        Model.AddElement(1, 1, 1, 2, False, True)
        Model.AddElement(1, 1, 2, 3, True, False)
        Support(1, True, True, True)
        Support(3, True, True, True)

        Assert.False(Model.ValidateModel())
        Model.Constraint(1).RZCon = True
        Assert.True(Model.ValidateModel())
    End Sub

End Class
