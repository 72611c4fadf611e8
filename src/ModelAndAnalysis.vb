' Provides the global-equation parts of the frame analysis on the shared Model. These are DOF
' numbering with three consecutive DOFs per node, element stiffness matrices and fixed-end forces
' in member axes, the member rotation matrix, and assembly into Model.StiffnessMAT and
' Model.EquivalentForcesVEC. RearrangeDofs writes the free-then-restrained DOF list that
' ReorderStiffness, ReorderVector and AssembleLoadVector read, so it must run first, after
' Model.NumDOFs and that list's matrix exist. Both assembly routines add into their targets, so
' the targets must start at zero. DeepCopy gives an independent copy of a serializable value.
Imports ZalroVio.ModelAndAnalysis

Partial Module ModelAndAnalysis
    Public UnknownDisplacementsVEC As MathMatrix.Matrix1
    Public ReorderedDisplacementsVEC As MathMatrix.Matrix1
    ''' <summary>
    ''' Set by AssembleLoadVector to the free-DOF rows of the reordered residual load vector.
    ''' </summary>
    Public UnknownDisplacementsSolutionVEC As MathMatrix.Matrix1
    ''' <summary>
    ''' Set by AssembleLoadVector to the remaining, restrained-DOF rows of that vector.
    ''' </summary>
    Public ConstrainedDisplacementsVEC As MathMatrix.Matrix1
    ''' <summary>
    ''' The single model that every routine in this module reads and writes.
    ''' </summary>
    Public Model As New ModelStructure

    Sub RearrangeDofs()
        Dim numRestrained As Long = 0
        Dim ll As Long

        Dim freeCount As Long = 0
        Dim restrainedCount As Long = 0

        Dim restrained As Boolean

        For ll = 0 To (Model.GetNodeCount() - 1)

            If Model.Constraint(ll).DXCon = True Then
                numRestrained += 1
            End If

            If Model.Constraint(ll).DYCon = True Then
                numRestrained += 1
            End If

            If Model.Constraint(ll).RZCon = True Then
                numRestrained += 1
            End If

        Next ll

        ' For example, two nodes with node 1 fully restrained give 6 - 3 = 3 unknowns.
        Model.UnknownDisplacementsNUM = Model.NumDOFs - numRestrained

        For ll = 1 To Model.NumDOFs

            ' Splits the 1-based DOF number into its node number and a direction from 1 to 3 (x,
            ' y, rotation).
            Dim nodeNum = GetNodeOfDof(ll)
            Dim direction = GetDofComponent(ll)

            'DOF is: nodeNum for node, direction is: direction

            If direction = 1 Then

                restrained = Model.Constraint(nodeNum - 1).DXCon

            End If

            If direction = 2 Then
                restrained = Model.Constraint(nodeNum - 1).DYCon
            End If

            If direction = 3 Then
                restrained = Model.Constraint(nodeNum - 1).RZCon
            End If

            ' Free DOFs fill positions from 0 upward, and restrained DOFs fill positions from
            ' UnknownDisplacementsNUM upward. In the two-node example the list becomes 4, 5, 6, 1,
            ' 2, 3.
            If restrained = False Then
                freeCount += 1
                Model.DOFsRearrangedOrderVEC.Item(freeCount - 1, 0) = ll
            Else
                restrainedCount += 1
                Model.DOFsRearrangedOrderVEC.Item(Model.UnknownDisplacementsNUM + restrainedCount - 1, 0) = ll
            End If

        Next ll

    End Sub

    ''' <summary>
    ''' Adds a 6-entry element vector into the global vector: entries 0 to 2 go to nodeI and
    ''' entries 3 to 5 go to nodeJ. The values are added, so the global vector has to be cleared
    ''' before a new assembly.
    ''' </summary>
    Sub AddToEquivalentForces(elementForces As MathMatrix.Matrix1, nodeI As Long, nodeJ As Long)
        Dim int As Integer
        Dim firstRowI As Long
        Dim firstRowJ As Long

        ' For example, nodeI = 2 gives firstRowI = 4, so entries 0 to 2 go to zero-based rows 3 to
        ' 5.
        firstRowI = 3 * (nodeI - 1) + 1
        firstRowJ = 3 * (nodeJ - 1) + 1

        For int = 0 To 2

            Model.EquivalentForcesVEC.Item(firstRowI + int - 1, 0) += elementForces.Item(int, 0)
            Model.EquivalentForcesVEC.Item(firstRowJ + int - 1, 0) += elementForces.Item(3 + int, 0)

        Next int

    End Sub

    ''' <summary>
    ''' Builds the nodal load vector in DOF order, subtracts the assembled element vector, reorders
    ''' the result so free DOFs come first, and splits it into two parts.
    ''' </summary>
    Sub AssembleLoadVector()
        Dim ll As Long
        Dim EquivalentForcesVEC As New MathMatrix.Matrix1(Model.NumDOFs, 1)
        Dim residualVEC As New MathMatrix.Matrix1(Model.NumDOFs, 1)
        Dim RESULTSVEC As New MathMatrix.Matrix1(Model.NumDOFs, 1)

        'form total/equivalent forces matrix
        For ll = 1 To Model.GetNodeCount()
            EquivalentForcesVEC.Item(3 * (ll - 1) + 1 - 1, 0) = Model.NodalLoad(ll - 1).FX
            EquivalentForcesVEC.Item(3 * (ll - 1) + 2 - 1, 0) = Model.NodalLoad(ll - 1).FY
            EquivalentForcesVEC.Item(3 * (ll - 1) + 3 - 1, 0) = Model.NodalLoad(ll - 1).MZ
        Next ll

        residualVEC = EquivalentForcesVEC - Model.EquivalentForcesVEC
        RESULTSVEC = ReorderVector(residualVEC, Model.DOFsRearrangedOrderVEC)

        ' The row bounds here are 1-based: 1 to UnknownDisplacementsNUM are the free DOFs, and the
        ' next row to NumDOFs are the restrained ones.
        UnknownDisplacementsSolutionVEC = RESULTSVEC.Submatrix(1, 1, Model.UnknownDisplacementsNUM, 1)
        ConstrainedDisplacementsVEC = RESULTSVEC.Submatrix(Model.UnknownDisplacementsNUM + 1, 1, Model.NumDOFs, 1)

    End Sub

    ''' <summary>
    ''' For example, node 2 with component 3 gives DOF 6.
    ''' </summary>
    Function GetDofIndex(node As Long, component As Single) As Long
        Return 3 * (node - 1) + component
    End Function

    ''' <summary>
    ''' For example, DOF 4 maps to node 2, and DOF 3 maps to node 1.
    ''' </summary>
    Function GetNodeOfDof(dof As Long) As Long
        Return Int((dof - 1) / 3) + 1
    End Function

    Function GetDofComponent(dof As Long) As Long
        Dim ans As Long

        ' Remainder of dof divided by 3, with 0 read as 3. So DOF 6 gives 3 and DOF 4 gives 1.
        ans = (dof - 3 * Int((dof) / 3))

        If ans = 0 Then
            Return 3
        Else
            Return ans
        End If

    End Function

    Function BuildBeamStiffness(E As Double, Area As Double, IXX As Double, Length As Double) As MathMatrix.Matrix1

        Dim kAxial, k2, k12, k6, k4 As Double

        'Element Stiffness Matrix in element local coordinates

        'Standard 2D element e

        Dim k As New MathMatrix.Matrix1(6, -1)


        'form ks11
        kAxial = E * Area / Length
        k.Item(0, 0) = kAxial
        k.Item(0, 3) = -kAxial
        k.Item(3, 0) = -kAxial
        k.Item(3, 3) = kAxial

        'form ks22
        k12 = 12 * E * IXX / (Length ^ 3)
        k6 = 6 * E * IXX / (Length ^ 2)
        k4 = 4 * E * IXX / Length
        k2 = 2 * E * IXX / Length
        k.Item(1, 1) = k12
        k.Item(1, 2) = k6
        k.Item(1, 4) = -k12
        k.Item(1, 5) = k6
        k.Item(2, 1) = k6
        k.Item(2, 2) = k4
        k.Item(2, 4) = -k6
        k.Item(2, 5) = k2
        k.Item(4, 1) = -k12
        k.Item(4, 2) = -k6
        k.Item(4, 4) = k12
        k.Item(4, 5) = -k6
        k.Item(5, 1) = k6
        k.Item(5, 2) = k2
        k.Item(5, 4) = -k6
        k.Item(5, 5) = k4

        Return k

    End Function

    ''' <summary>
    ''' Sets only the four axial entries, so the element has no transverse or rotational stiffness.
    ''' </summary>
    Function BuildAxialStiffness(E As Double, Area As Double, IXX As Double, Length As Double) As MathMatrix.Matrix1
        Dim kAxial As Double

        'Axial Stiffness Matrix in element local coordinates

        'Standard Truss Element

        Dim k As New MathMatrix.Matrix1(6, -1)

        'form ks11
        kAxial = E * Area / Length
        k.Item(0, 0) = kAxial
        k.Item(0, 3) = -kAxial
        k.Item(3, 0) = -kAxial
        k.Item(3, 3) = kAxial

        Return k

    End Function

    ''' <summary>
    ''' With a hinge at I, row and column 2 are left unset, and the bending terms use 3EI
    ''' coefficients. For example, E·I = 8 and L = 2 give 3, 6 and 12.
    ''' </summary>
    Function BuildHingedIStiffness(E As Double, Area As Double, IXX As Double, Length As Double) As MathMatrix.Matrix1

        Dim kAxial, k3L3, k3L2, k3L As Double

        'Element Stiffness Matrix in element local coordinates

        'Beam element with Hinge at node I

        Dim k As New MathMatrix.Matrix1(6, -1)

        'form ks11
        kAxial = E * Area / Length
        k.Item(0, 0) = kAxial
        k.Item(0, 3) = -kAxial
        k.Item(3, 0) = -kAxial
        k.Item(3, 3) = kAxial

        'form ks22
        k3L3 = 3 * E * IXX / (Length ^ 3)
        k3L2 = 3 * E * IXX / (Length ^ 2)
        k3L = 3 * E * IXX / Length
        k.Item(1, 1) = k3L3
        k.Item(1, 4) = -k3L3
        k.Item(1, 5) = k3L2
        k.Item(4, 1) = -k3L3
        k.Item(4, 4) = k3L3
        k.Item(4, 5) = -k3L2
        k.Item(5, 1) = k3L2
        k.Item(5, 4) = -k3L2
        k.Item(5, 5) = k3L

        Return k

    End Function

    ''' <summary>
    ''' The mirror of BuildHingedIStiffness: row and column 5 are left unset for the hinge at J.
    ''' </summary>
    Function BuildHingedJStiffness(E As Double, Area As Double, IXX As Double, Length As Double) As MathMatrix.Matrix1

        Dim kAxial, k3L3, k3L2, k3L As Double

        'Element Stiffness Matrix in element local coordinates

        'Beam element with Hinge at node J

        Dim k As New MathMatrix.Matrix1(6, -1)

        'form ks11
        kAxial = E * Area / Length
        k.Item(0, 0) = kAxial
        k.Item(0, 3) = -kAxial
        k.Item(3, 0) = -kAxial
        k.Item(3, 3) = kAxial

        'form ks22
        k3L3 = 3 * E * IXX / (Length ^ 3)
        k3L2 = 3 * E * IXX / (Length ^ 2)
        k3L = 3 * E * IXX / Length
        k.Item(1, 1) = k3L3
        k.Item(1, 2) = k3L2
        k.Item(1, 4) = -k3L3
        k.Item(2, 1) = k3L2
        k.Item(2, 2) = k3L
        k.Item(2, 4) = -k3L2
        k.Item(4, 1) = -k3L3
        k.Item(4, 2) = -k3L2
        k.Item(4, 4) = k3L3

        Return k

    End Function

    ''' <summary>
    ''' Block-diagonal global-to-local transformation that leaves the rotations unchanged. For a
    ''' member from (0,0) to (0,2), cosA = 0 and sinA = 1, so local axial equals global y.
    ''' </summary>
    Function BuildRotationMatrix(ByVal TD1 As MathGeometry.TwoDPoint, ByVal TD2 As MathGeometry.TwoDPoint) As MathMatrix.Matrix1
        Dim cosA, la As Double
        Dim k As New MathMatrix.Matrix1(6, -1)


        'form rotation matrix for element e

        la = MathGeometry.Distance(TD1, TD2)
        cosA = (TD2.X - TD1.X) / la
        Dim sinA As Double = (TD2.Y - TD1.Y) / la

        k.Item(0, 0) = cosA
        k.Item(0, 1) = sinA
        k.Item(1, 0) = -sinA
        k.Item(1, 1) = cosA
        k.Item(2, 2) = 1
        k.Item(3, 3) = cosA
        k.Item(3, 4) = sinA
        k.Item(4, 3) = -sinA
        k.Item(4, 4) = cosA
        k.Item(5, 5) = 1

        Return k

    End Function

    ''' <summary>
    ''' Adds the four 3×3 blocks of the element matrix. For example, nodes 1 and 3 touch rows and
    ''' columns 0 to 2 and 6 to 8. Contributions from elements that share a node accumulate.
    ''' </summary>
    Sub AddToGlobalStiffness(elementStiffness As MathMatrix.Matrix1, nodeI As Long, nodeJ As Long)
        'get row/col of StiffnessMAT to fill
        Dim offsetI = 3 * (nodeI - 1)
        Dim offsetJ = 3 * (nodeJ - 1)

        Dim int As Integer
        Dim intt As Integer

        'Now add contributions to StiffnessMAT
        For int = 0 To 2
            For intt = 0 To 2
                Model.StiffnessMAT.Item(offsetI + int, offsetI + intt) += elementStiffness.Item(int, intt)
            Next intt
        Next int

        For int = 0 To 2
            For intt = 0 To 2
                Model.StiffnessMAT.Item(offsetI + int, offsetJ + intt) += elementStiffness.Item(int, intt + 3)
            Next intt
        Next int

        For int = 0 To 2
            For intt = 0 To 2
                Model.StiffnessMAT.Item(offsetJ + int, offsetI + intt) += elementStiffness.Item(int + 3, intt)
            Next intt
        Next int

        For int = 0 To 2
            For intt = 0 To 2
                Model.StiffnessMAT.Item(offsetJ + int, offsetJ + intt) += elementStiffness.Item(int + 3, intt + 3)
            Next intt
        Next int

    End Sub

    ''' <summary>
    ''' result(i, j) = source(order(i) - 1, order(j) - 1), so free DOFs lead in both rows and
    ''' columns and the free-free block sits top-left. The loops run to Model.NumDOFs, which must
    ''' match the source size.
    ''' </summary>
    Function ReorderStiffness(source As MathMatrix.Matrix1, ReferenceVec As MathMatrix.Matrix1) As MathMatrix.Matrix1
        Dim int, intt, resultrows As Integer
        Dim result As MathMatrix.Matrix1

        resultrows = source.Rows

        result = New MathMatrix.Matrix1(resultrows, -1)


        For int = 0 To Model.NumDOFs - 1
            For intt = 0 To Model.NumDOFs - 1
                result.Item(int, intt) = source.Item(ReferenceVec.Item(int, 0) - 1, ReferenceVec.Item(intt, 0) - 1)
            Next intt
        Next int

        Return result

    End Function

    ''' <summary>
    ''' Applies the same permutation to a single column.
    ''' </summary>
    Function ReorderVector(source As MathMatrix.Matrix1, ReferenceVec As MathMatrix.Matrix1) As MathMatrix.Matrix1
        Dim int As Integer
        Dim result As MathMatrix.Matrix1
        Dim resultrows As Long

        resultrows = source.Rows

        result = New MathMatrix.Matrix1(resultrows, 1)


        For int = 0 To Model.NumDOFs - 1
            result.Item(int, 0) = source.Item(ReferenceVec.Item(int, 0) - 1, 0)
        Next int

        Return result

    End Function

    Function BuildFixedEndForces(length As Double, hinge1 As Boolean, hinge2 As Boolean, qx1 As Double, qx2 As Double, qy1 As Double, qy2 As Double) As MathMatrix.Matrix1

        ' For the axial part, a uniform qx = 6 over L = 2 gives -6 at each end.
        Dim axialFEF As New MathMatrix.Matrix1(6, 1)
        Dim transverseFEF As New MathMatrix.Matrix1(6, 1)


        'Form Fixed End Forces now

        axialFEF.Item(0, 0) = -((qx1 / 3) + (qx2 / 6)) * length
        axialFEF.Item(3, 0) = -((qx1 / 6) + (qx2 / 3)) * length


        If hinge1 = False And hinge2 = False Then

            'If we are here then element has no hinge releases
            transverseFEF.Item(1, 0) = -(length / 20) * ((7 * qy1) + (3 * qy2))
            transverseFEF.Item(2, 0) = -((length ^ 2) / 60) * ((3 * qy1) + (2 * qy2))
            transverseFEF.Item(4, 0) = -(length / 20) * ((3 * qy1) + (7 * qy2))
            transverseFEF.Item(5, 0) = ((length ^ 2) / 60) * ((2 * qy1) + (3 * qy2))

        ElseIf hinge1 = True And hinge2 = False Then

            'Right here then element has a hinge at node i
            transverseFEF.Item(1, 0) = -(length / 40) * ((11 * qy1) + (4 * qy2))
            ' With a hinge at I, a uniform q gives -3qL/8 at I, -5qL/8 at J and +qL²/8 at J, with
            ' no moment at I.
            transverseFEF.Item(4, 0) = -(length / 40) * ((9 * qy1) + (16 * qy2))
            transverseFEF.Item(5, 0) = ((length ^ 2) / 120) * ((7 * qy1) + (8 * qy2))

        ElseIf hinge1 = False And hinge2 = True Then

            'Right here then element has a hinge at node j
            transverseFEF.Item(1, 0) = -(length / 40) * ((16 * qy1) + (9 * qy2))
            transverseFEF.Item(2, 0) = -((length ^ 2) / 120) * ((8 * qy1) + (7 * qy2))
            transverseFEF.Item(4, 0) = -(length / 40) * ((4 * qy1) + (11 * qy2))

        ElseIf hinge1 = True And hinge2 = True Then

            'Right here then element has a hinge at node i and node j
            transverseFEF.Item(1, 0) = -(length / 6) * ((2 * qy1) + qy2)
            ' With both ends hinged, a uniform q gives -qL/2 at each end and no end moments.
            transverseFEF.Item(4, 0) = -(length / 6) * (qy1 + (2 * qy2))

        End If

        Return axialFEF + transverseFEF


    End Function

    ''' <summary>
    ''' Round-trips the value through BinaryFormatter in memory. The type and its fields must be
    ''' serializable, which is why ModelStructure and its nested structures carry
    ''' &lt;Serializable()&gt;.
    ''' </summary>
    Function DeepCopy(Of T)(Value As T) As T
        Using BufferStream As New System.IO.MemoryStream
            Dim bufferFormatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            bufferFormatter.Serialize(BufferStream, Value)
            ' Rewinds the stream so that Deserialize reads from the start of what Serialize wrote.
            BufferStream.Position = 0
            Return CType(bufferFormatter.Deserialize(BufferStream), T)
        End Using
    End Function


End Module
