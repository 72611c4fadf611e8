Partial Module ModelAndAnalysis

    Partial Public NotInheritable Class ModelStructure

        ''' <summary>
        ''' Validates the model, then solves it. Analyzed stays False when either step fails.
        ''' </summary>
        Sub RunAnalysis()
            Analyzed = False
            If ValidateModel() Then Solve()
        End Sub

        ''' <summary>
        ''' Checks what the solve needs: at least one element, a material and a section for every
        ''' element, supports (constraints or springs) that keep the model from moving or turning as
        ''' a whole, and no connected node whose element ends are all hinged while nothing holds its
        ''' rotation. The first problem found is shown on the main window's message label for
        ''' messageSeconds seconds and the result is False; a model that passes gives True.
        ''' </summary>
        Function ValidateModel(Optional messageSeconds As Integer = 4) As Boolean
            Dim problem As String = Nothing
            Dim ll As Long

            If NumELEMENTS < 1 Then problem = "The model has no elements."

            For ll = 1 To NumELEMENTS
                If problem IsNot Nothing Then Exit For
                If Element(ll - 1).Material < 1 OrElse Element(ll - 1).Material > NumMATERIALS OrElse Element(ll - 1).Section < 1 OrElse Element(ll - 1).Section > NumSECTIONS Then
                    problem = "Element " & ll & " has no material or section."
                End If
            Next ll

            ' Rigid-body check: each restrained or sprung DOF at (x, y) stops the motion
            ' (1, 0, -y), (0, 1, x) or (0, 0, 1); the supports hold the model when these span all
            ' three, that is when the sum of their outer products is not singular.
            Dim rigid As New MathMatrix.Matrix1(3, -1)
            For ll = 1 To GetNodeCount()
                Dim rows As New List(Of Double())
                If Constraint(ll - 1).DXCon OrElse Spring(ll - 1).DXStif <> 0 Then rows.Add({1, 0, -Node(ll - 1).Y})
                If Constraint(ll - 1).DYCon OrElse Spring(ll - 1).DYStif <> 0 Then rows.Add({0, 1, Node(ll - 1).X})
                If Constraint(ll - 1).RZCon OrElse Spring(ll - 1).RZStif <> 0 Then rows.Add({0, 0, 1})
                For Each r As Double() In rows
                    For i As Integer = 0 To 2
                        For j As Integer = 0 To 2
                            rigid.Item(i, j) += r(i) * r(j)
                        Next j
                    Next i
                Next
            Next ll
            If problem Is Nothing Then
                Try
                    rigid.Solve(New MathMatrix.Matrix1(3, 1))
                Catch ex As InvalidOperationException
                    problem = "The supports do not hold the model in place."
                End Try
            End If

            For ll = 1 To GetNodeCount()
                If problem IsNot Nothing Then Exit For
                If IsNodeConnected(ll) AndAlso CountHingesAtNode(ll) >= CountElementsAtNode(ll) AndAlso Not Constraint(ll - 1).RZCon AndAlso Spring(ll - 1).RZStif = 0 Then
                    problem = "Every element end at node " & ll & " is hinged: nothing holds its rotation."
                End If
            Next ll

            If problem Is Nothing Then Return True

            Analyzed = False
            StatusNotifier.ShowNotification(My.Forms.frmMain.lblStatus, problem, StatusNotifier.NotificationKind.Error, messageSeconds)
            Return False
        End Function

        ''' <summary>
        ''' Stiffness-method solve. Element loads (global directions, per unit length) include
        ''' density x area x acceleration. Fills RESULTSNodesDisplacementsMAT (global DX, DY, RZ per
        ''' node), RESULTSElementLocalForcesMAT (k.T.d + fixed-end forces: N, V, M at I, then at J,
        ''' forces on the element in its local axes) and RESULTSConstraintSpringReactionsMAT (the
        ''' support and spring forces on the structure, -k.d for a spring), then sets Analyzed. The
        ''' module helpers it uses read the global Model, so it runs on that model. A singular
        ''' stiffness (a mechanism) is reported and leaves Analyzed False.
        ''' </summary>
        Sub Solve()
            Dim ll As Long
            Analyzed = False

            NumDOFs = DOFsPerNode * GetNodeCount()
            StiffnessMAT = New MathMatrix.Matrix1(NumDOFs, -1)
            EquivalentForcesVEC = New MathMatrix.Matrix1(NumDOFs, 1)
            DOFsRearrangedOrderVEC = New MathMatrix.Matrix1(NumDOFs, 1)

            Dim kT(CInt(NumELEMENTS)) As MathMatrix.Matrix1
            Dim fixedEnd(CInt(NumELEMENTS)) As MathMatrix.Matrix1

            For ll = 1 To NumELEMENTS
                Dim el As ElementStructure = Element(ll - 1)
                Dim E As Double = Material(el.Material - 1).E
                Dim density As Double = Material(el.Material - 1).Density
                Dim area As Double = Section(el.Section - 1).Area
                Dim inertia As Double = Section(el.Section - 1).I
                Dim length As Double = GetElementLength(ll)
                Dim T As MathMatrix.Matrix1 = BuildRotationMatrix(Node(el.NodeI - 1), Node(el.NodeJ - 1))
                Dim k As MathMatrix.Matrix1

                If el.HingeI AndAlso el.HingeJ Then
                    k = BuildAxialStiffness(E, area, inertia, length)
                ElseIf el.HingeI Then
                    k = BuildHingedIStiffness(E, area, inertia, length)
                ElseIf el.HingeJ Then
                    k = BuildHingedJStiffness(E, area, inertia, length)
                Else
                    k = BuildBeamStiffness(E, area, inertia, length)
                End If

                Dim qxI As Double = ElementalLoad(ll - 1).fXi + density * area * AccelerationX
                Dim qxJ As Double = ElementalLoad(ll - 1).fXj + density * area * AccelerationX
                Dim qyI As Double = ElementalLoad(ll - 1).fYi + density * area * AccelerationY
                Dim qyJ As Double = ElementalLoad(ll - 1).fYj + density * area * AccelerationY
                Dim c As Double = T.Item(0, 0)
                Dim s As Double = T.Item(0, 1)

                fixedEnd(ll) = BuildFixedEndForces(length, el.HingeI, el.HingeJ, c * qxI + s * qyI, c * qxJ + s * qyJ, c * qyI - s * qxI, c * qyJ - s * qxJ)
                kT(ll) = k * T

                AddToGlobalStiffness(T.Transpose() * kT(ll), el.NodeI, el.NodeJ)
                AddToEquivalentForces(T.Transpose() * fixedEnd(ll), el.NodeI, el.NodeJ)
            Next ll

            For ll = 1 To GetNodeCount()
                StiffnessMAT.Item(DOFsPerNode * (ll - 1), DOFsPerNode * (ll - 1)) += Spring(ll - 1).DXStif
                StiffnessMAT.Item(DOFsPerNode * (ll - 1) + 1, DOFsPerNode * (ll - 1) + 1) += Spring(ll - 1).DYStif
                StiffnessMAT.Item(DOFsPerNode * (ll - 1) + 2, DOFsPerNode * (ll - 1) + 2) += Spring(ll - 1).RZStif
            Next ll

            RearrangeDofs()
            StiffnessMATRearranged = ReorderStiffness(StiffnessMAT, DOFsRearrangedOrderVEC)
            KffMAT = StiffnessMATRearranged.Submatrix(1, 1, UnknownDisplacementsNUM, UnknownDisplacementsNUM)
            KsfMAT = StiffnessMATRearranged.Submatrix(UnknownDisplacementsNUM + 1, 1, NumDOFs, UnknownDisplacementsNUM)
            AssembleLoadVector()

            Try
                UnknownDisplacementsVEC = KffMAT.Solve(UnknownDisplacementsSolutionVEC)
            Catch ex As InvalidOperationException
                StatusNotifier.ShowNotification(My.Forms.frmMain.lblStatus, "The model is unstable: check its supports and hinges.", StatusNotifier.NotificationKind.Error, 4)
                Exit Sub
            End Try

            ' Free displacements back in DOF order; restrained DOFs stay zero.
            ReorderedDisplacementsVEC = New MathMatrix.Matrix1(NumDOFs, 1)
            For ll = 1 To UnknownDisplacementsNUM
                ReorderedDisplacementsVEC.Item(DOFsRearrangedOrderVEC.Item(ll - 1, 0) - 1, 0) = UnknownDisplacementsVEC.Item(ll - 1, 0)
            Next ll

            Dim reactions As MathMatrix.Matrix1 = KsfMAT * UnknownDisplacementsVEC - ConstrainedDisplacementsVEC
            RESULTSNodesDisplacementsMAT = New MathMatrix.Matrix1(GetNodeCount(), DOFsPerNode)
            RESULTSConstraintSpringReactionsMAT = New MathMatrix.Matrix1(GetNodeCount(), DOFsPerNode)
            For ll = 1 To NumDOFs - UnknownDisplacementsNUM
                Dim dof As Long = DOFsRearrangedOrderVEC.Item(UnknownDisplacementsNUM + ll - 1, 0)
                RESULTSConstraintSpringReactionsMAT.Item(GetNodeOfDof(dof) - 1, GetDofComponent(dof) - 1) = reactions.Item(ll - 1, 0)
            Next ll
            For ll = 1 To GetNodeCount()
                Dim stiffness() As Double = {Spring(ll - 1).DXStif, Spring(ll - 1).DYStif, Spring(ll - 1).RZStif}
                For i As Integer = 0 To DOFsPerNode - 1
                    RESULTSNodesDisplacementsMAT.Item(ll - 1, i) = ReorderedDisplacementsVEC.Item(DOFsPerNode * (ll - 1) + i, 0)
                    RESULTSConstraintSpringReactionsMAT.Item(ll - 1, i) -= stiffness(i) * RESULTSNodesDisplacementsMAT.Item(ll - 1, i)
                Next i
            Next ll

            RESULTSElementLocalForcesMAT = New MathMatrix.Matrix1(NumELEMENTS, 6)
            For ll = 1 To NumELEMENTS
                Dim ends As New MathMatrix.Matrix1(6, 1)
                For i As Integer = 0 To DOFsPerNode - 1
                    ends.Item(i, 0) = ReorderedDisplacementsVEC.Item(DOFsPerNode * (Element(ll - 1).NodeI - 1) + i, 0)
                    ends.Item(DOFsPerNode + i, 0) = ReorderedDisplacementsVEC.Item(DOFsPerNode * (Element(ll - 1).NodeJ - 1) + i, 0)
                Next i
                Dim forces As MathMatrix.Matrix1 = kT(ll) * ends + fixedEnd(ll)
                For i As Integer = 0 To 5
                    RESULTSElementLocalForcesMAT.Item(ll - 1, i) = forces.Item(i, 0)
                Next i
            Next ll

            Analyzed = True
        End Sub

    End Class

End Module
