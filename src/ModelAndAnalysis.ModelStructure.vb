' Holds a 2D frame model: nodes, materials, sections, elements with end hinges, supports, springs,
' nodal loads, linearly varying element loads and a uniform acceleration. It also holds the
' matrices and result tables of the model's analysis, and from those results it derives member
' forces, moments, zero positions and deflections. Nodes, elements, materials and sections are
' addressed by 1-based numbers, and number n is stored at array index n - 1. The add, remove and
' subdivide methods keep the per-node and per-element arrays the same length as their counts,
' renumber element references after a removal, and clear Analyzed. The result methods read the
' RESULTS matrices, so an analysis must have filled them before those methods are called.
Partial Module ModelAndAnalysis


    <Serializable()>
    Public NotInheritable Class ModelStructure
        ''' <summary>
        ''' The node count is kept only here and is reached through GetNodeCount and SetNodeCount.
        ''' AddNode, RemoveNode and SubdivideElement change it together with the lengths of Node,
        ''' Constraint, Spring and NodalLoad, and every loop over nodes uses it to index all four
        ''' arrays.
        ''' </summary>
        Private _NumNodes As Long
        Function GetNodeCount() As Long
            Return _NumNodes
        End Function
        ''' <summary>
        ''' Stores the count only and resizes nothing, so a caller that changes the count must
        ''' resize the per-node arrays itself, as AddNode, RemoveNode and SubdivideElement do.
        ''' </summary>
        Sub SetNodeCount(value As Long)
            If value = GetNodeCount() Then Exit Sub
            _NumNodes = value
        End Sub

        ''' <summary>
        ''' Node coordinates. Node number n, as stored in ElementStructure.NodeI and NodeJ, is at
        ''' Node(n - 1).
        ''' </summary>
        Public Node() As MathGeometry.TwoDPoint
        ''' <summary>
        ''' Three DOFs per node: x translation, y translation and rotation. This matches the 3 *
        ''' (node - 1) layout used by the DOF helpers in ModelAndAnalysis and the three columns of
        ''' the nodal result tables.
        ''' </summary>
        Public Const DOFsPerNode = 3
        ''' <summary>
        ''' Every editing method below sets this to False. GetMaxNodalForce and GetMaxNodalMoment
        ''' read the reaction table only while it is True.
        ''' </summary>
        Public Analyzed As Boolean

        'earthquake loading
        Public AccelerationX As Double
        ''' <summary>
        ''' Each element's density times section area times these accelerations gives a uniform line
        ''' load, which the result methods add to both end intensities of that element. For example,
        ''' density 2, area 0.5 and AccelerationY -10 add -10 per unit length in global Y.
        ''' </summary>
        Public AccelerationY As Double

        ''' <summary>
        ''' Each count must equal the length of its array (NumELEMENTS also equals the length of
        ''' ElementalLoad). The Add and Remove methods resize the arrays in step with the counts,
        ''' and all loops here run from 1 to the count.
        ''' </summary>
        Public NumMATERIALS As Long
        Public NumSECTIONS As Long
        Public NumELEMENTS As Long

        Public Material() As MaterialStructure
        Public Section() As SectionStructure

        ''' <summary>
        ''' Each element names its end nodes, its material and its section by 1-based number, so
        ''' Element(e).Material = 2 means Material(1).
        ''' </summary>
        Public Element() As ElementStructure

        ''' <summary>
        ''' Constraint, Spring and NodalLoad each hold one entry per node, indexed like Node, and
        ''' are resized together with Node.
        ''' </summary>
        Public Constraint() As ConstraintStructure

        Public NodalLoad() As NodalLoadStructure
        Public ElementalLoad() As ElementalLoadStructure

        Public Spring() As SpringStructure

        ''' <summary>
        ''' RearrangeDofs reads NumDOFs, which must already equal three times the node count. It
        ''' then sets UnknownDisplacementsNUM to the number of unrestrained DOFs.
        ''' </summary>
        Public NumDOFs As Long
        Public UnknownDisplacementsNUM As Long
        ''' <summary>
        ''' AddToGlobalStiffness adds element blocks at rows and columns 3 * (node - 1) to 3 * (node
        ''' - 1) + 2. ReorderStiffness returns a copy whose rows and columns are permuted by
        ''' DOFsRearrangedOrderVEC.
        ''' </summary>
        Public StiffnessMAT As MathMatrix.Matrix1
        Public StiffnessMATRearranged As MathMatrix.Matrix1
        Public KffMAT As MathMatrix.Matrix1
        Public KsfMAT As MathMatrix.Matrix1
        ''' <summary>
        ''' AssembleLoadVector subtracts this vector from the nodal load vector. Whatever is
        ''' assembled here therefore enters the right-hand side with the opposite sign to a nodal
        ''' load.
        ''' </summary>
        Public EquivalentForcesVEC As MathMatrix.Matrix1
        ''' <summary>
        ''' A single column of 1-based DOF numbers written by RearrangeDofs. Free DOFs come first,
        ''' then restrained DOFs, each group in ascending order, and entry i names the original DOF
        ''' that moves to position i.
        ''' </summary>
        Public DOFsRearrangedOrderVEC As MathMatrix.Matrix1

        ''' <summary>
        ''' Row node - 1 holds x, y and rotation in columns 0 to 2. GetDeflectionAt rotates the
        ''' first two into member axes.
        ''' </summary>
        Public RESULTSNodesDisplacementsMAT As MathMatrix.Matrix1 ' in local( as all constraints are local to nodes) coordinate system
        Public RESULTSElementLocalForcesMAT As MathMatrix.Matrix1 ' in local axis system
        ''' <summary>
        ''' Row node - 1 holds the x and y reactions in columns 0 and 1 and the moment in column 2.
        ''' </summary>
        Public RESULTSConstraintSpringReactionsMAT As MathMatrix.Matrix1 ' in local axis system

        ''' <summary>
        ''' Holds the element number for GetMomentAtPassElement, whose callback form takes only
        ''' x. MomentZeroPositions sets it.
        ''' </summary>
        Public PassElement As Integer

        <Serializable()>
        Public Structure MaterialStructure
            ''' <summary>
            ''' Operator = does not compare Name, and ToString does not write it.
            ''' </summary>
            <VBFixedString(20)> Public Name As String
            Public Density As Double
            Public E As Double

            Public Overrides Function ToString() As String
                ' Writes density and then E, separated by the StringTable entry that all of these
                ' ToString overrides share.
                Return (Density.ToString & StringTable.hu(-1870176873) & E.ToString)
            End Function
        End Structure

        <Serializable()>
        Public Structure SectionStructure
            <VBFixedString(20)> Public Name As String
            Public Area As Double
            Public I As Double

            Public Overrides Function ToString() As String
                ' Writes area and then moment of inertia, with the same separator.
                Return (Area.ToString & StringTable.hu(-1870176873) & I.ToString)
            End Function
        End Structure

        <Serializable()>
        Public Structure ElementStructure
            Public NodeI As Long
            Public NodeJ As Long
            Public Material As Long
            Public Section As Long
            ''' <summary>
            ''' When a flag is True, GetDeflectionAt computes that end's rotation from the member
            ''' instead of reading the node's rotation, and CountHingesAtNode counts that end.
            ''' </summary>
            Public HingeI As Boolean
            Public HingeJ As Boolean

            Public Overrides Function ToString() As String
                ' Fields are written in the order material, section, node I, node J, hinge I,
                ' hinge J, which differs from the declaration order. The hinge flags pass through
                ' NumberFormatter.FlagToInt.
                Return (Material.ToString & StringTable.hu(-1870176873) & Section.ToString & StringTable.hu(-1870176873) & NodeI.ToString & StringTable.hu(-1870176873) & NodeJ.ToString & StringTable.hu(-1870176873) & NumberFormatter.FlagToInt(HingeI).ToString & StringTable.hu(-1870176873) & NumberFormatter.FlagToInt(HingeJ).ToString)
            End Function
        End Structure

        <Serializable()>
        Public Structure ConstraintStructure
            ''' <summary>
            ''' True fixes the node's x translation, y translation or rotation respectively.
            ''' RearrangeDofs moves each fixed DOF into the restrained block.
            ''' </summary>
            Public DXCon As Boolean
            Public DYCon As Boolean
            Public RZCon As Boolean

            Public Overrides Function ToString() As String
                ' Writes the three flags in DX, DY, RZ order through NumberFormatter.FlagToInt.
                Return (NumberFormatter.FlagToInt(DXCon).ToString & StringTable.hu(-1870176873) & NumberFormatter.FlagToInt(DYCon).ToString & StringTable.hu(-1870176873) & NumberFormatter.FlagToInt(RZCon).ToString)
            End Function
        End Structure

        <Serializable()>
        Public Structure NodalLoadStructure
            ''' <summary>
            ''' Global x force, global y force and moment applied at the node. For node n,
            ''' AssembleLoadVector writes them to DOFs 3(n-1)+1 to 3(n-1)+3.
            ''' </summary>
            Public FX As Double
            Public FY As Double
            Public MZ As Double

            Public Overrides Function ToString() As String
                Return (FX.ToString & StringTable.hu(-1870176873) & FY.ToString & StringTable.hu(-1870176873) & MZ.ToString)
            End Function
        End Structure

        <Serializable()>
        Public Structure ElementalLoadStructure
            Public fXi As Double
            Public fXj As Double
            Public fYi As Double
            Public fYj As Double
            Public Overrides Function ToString() As String
                Return (fXi.ToString & StringTable.hu(-1870176873) & fXj.ToString & StringTable.hu(-1870176873) & fYi.ToString & StringTable.hu(-1870176873) & fYj.ToString)
            End Function
        End Structure

        <Serializable()>
        Public Structure SpringStructure
            ''' <summary>
            ''' Spring stiffness in each direction at the node. A value of zero means no spring,
            ''' which is how IsNodeSprung and CountSpringSupportedNodes detect one.
            ''' </summary>
            Public DXStif As Double
            Public DYStif As Double
            Public RZStif As Double

            Public Overrides Function ToString() As String
                Return (DXStif.ToString & StringTable.hu(-1870176873) & DYStif.ToString & StringTable.hu(-1870176873) & RZStif.ToString)
            End Function

        End Structure

        ''' <summary>
        ''' Compares the accelerations, then the counts, then the stored values entry by entry, and
        ''' returns False at the first difference (Return 0 converts to False). Names, Analyzed,
        ''' NumDOFs and the analysis matrices are not compared, so two models that differ only in
        ''' those are equal.
        ''' </summary>
        Public Shared Operator =(ByVal A As ModelStructure, ByVal B As ModelStructure) As Boolean

            'first do all the single values
            If A.AccelerationX <> B.AccelerationX Then Return 0
            If A.AccelerationY <> B.AccelerationY Then Return 0

            'first scan for num values that differ
            If A.NumMATERIALS <> B.NumMATERIALS OrElse A.NumSECTIONS <> B.NumSECTIONS _
                    OrElse A.GetNodeCount() <> B.GetNodeCount() OrElse A.NumELEMENTS <> B.NumELEMENTS _
                    Then
                Return 0
            End If

            'material
            For k As Integer = 1 To A.NumMATERIALS
                ' The counts already match at this point, so loops bounded by A's counts stay
                ' within B's arrays, provided each array matches its count.
                If A.Material(k - 1).Density <> B.Material(k - 1).Density Then Return 0
                If A.Material(k - 1).E <> B.Material(k - 1).E Then Return 0
            Next

            'sections
            For k As Integer = 1 To A.NumSECTIONS
                If A.Section(k - 1).Area <> B.Section(k - 1).Area Then Return 0
                If A.Section(k - 1).I <> B.Section(k - 1).I Then Return 0
            Next

            'node
            For k As Integer = 1 To A.GetNodeCount()
                If A.Node(k - 1).X <> B.Node(k - 1).X Then Return 0
                If A.Node(k - 1).Y <> B.Node(k - 1).Y Then Return 0
            Next

            'element
            For k As Integer = 1 To A.NumELEMENTS
                If A.Element(k - 1).Material <> B.Element(k - 1).Material Then Return 0
                If A.Element(k - 1).Section <> B.Element(k - 1).Section Then Return 0
                If A.Element(k - 1).NodeI <> B.Element(k - 1).NodeI Then Return 0
                If A.Element(k - 1).NodeJ <> B.Element(k - 1).NodeJ Then Return 0
                If A.Element(k - 1).HingeI <> B.Element(k - 1).HingeI Then Return 0
                If A.Element(k - 1).HingeJ <> B.Element(k - 1).HingeJ Then Return 0
            Next

            'Nodal Load
            For k As Integer = 1 To A.GetNodeCount()
                ' NodalLoad, Constraint and Spring are looped over the node count because the node
                ' methods keep them the same length as Node.
                If A.NodalLoad(k - 1).FX <> B.NodalLoad(k - 1).FX Then Return 0
                If A.NodalLoad(k - 1).FY <> B.NodalLoad(k - 1).FY Then Return 0
                If A.NodalLoad(k - 1).MZ <> B.NodalLoad(k - 1).MZ Then Return 0
            Next

            'Constraints
            For k As Integer = 1 To A.GetNodeCount()
                If A.Constraint(k - 1).DXCon <> B.Constraint(k - 1).DXCon Then Return 0
                If A.Constraint(k - 1).DYCon <> B.Constraint(k - 1).DYCon Then Return 0
                If A.Constraint(k - 1).RZCon <> B.Constraint(k - 1).RZCon Then Return 0
            Next

            'Springs
            For k As Integer = 1 To A.GetNodeCount()
                If A.Spring(k - 1).DXStif <> B.Spring(k - 1).DXStif Then Return 0
                If A.Spring(k - 1).DYStif <> B.Spring(k - 1).DYStif Then Return 0
                If A.Spring(k - 1).RZStif <> B.Spring(k - 1).RZStif Then Return 0
            Next

            'Elemental Load
            For k As Integer = 1 To A.NumELEMENTS
                If A.ElementalLoad(k - 1).fXi <> B.ElementalLoad(k - 1).fXi Then Return 0
                If A.ElementalLoad(k - 1).fXj <> B.ElementalLoad(k - 1).fXj Then Return 0
                If A.ElementalLoad(k - 1).fYi <> B.ElementalLoad(k - 1).fYi Then Return 0
                If A.ElementalLoad(k - 1).fYj <> B.ElementalLoad(k - 1).fYj Then Return 0
            Next

            Return True

        End Operator

        Public Shared Operator <>(ByVal A As ModelStructure, ByVal B As ModelStructure) As Boolean
            ' Defined as the negation of = so that the two operators always agree.
            If A = B Then Return False
            Return True
        End Operator

        ''' <summary>
        ''' Appends a material whose number becomes the new NumMATERIALS. For example, the third
        ''' call creates material 3 at Material(2).
        ''' </summary>
        Sub AddMaterial(ByVal Name As String, ByVal density As Double, ByVal E As Double)
            NumMATERIALS += 1

            ' ReDim Preserve keeps the earlier entries. The upper bound is count - 1 because the
            ' arrays are zero-based.
            ReDim Preserve Material(NumMATERIALS - 1)

            Material(NumMATERIALS - 1).Name = Name
            Material(NumMATERIALS - 1).Density = density
            Material(NumMATERIALS - 1).E = E

            Analyzed = False

        End Sub

        Sub AddSection(ByVal Name As String, ByVal area As Double, ByVal inertia As Double)
            NumSECTIONS += 1

            ReDim Preserve Section(NumSECTIONS - 1)

            Section(NumSECTIONS - 1).Name = Name
            Section(NumSECTIONS - 1).Area = area
            Section(NumSECTIONS - 1).I = inertia

            Analyzed = False

        End Sub

        ''' <summary>
        ''' The new node's number is the new node count. ReDim Preserve fills the new Spring,
        ''' Constraint and NodalLoad slots with default values: zero stiffness, no restraint and
        ''' zero load.
        ''' </summary>
        Sub AddNode(ByVal nodeX As Double, ByVal nodeY As Double)

            SetNodeCount(GetNodeCount() + 1)

            ReDim Preserve Node(GetNodeCount() - 1)

            Node(GetNodeCount() - 1).X = nodeX
            Node(GetNodeCount() - 1).Y = nodeY


            ' All four per-node arrays must grow together, because every loop over the node count
            ' indexes each of them.
            ReDim Preserve Spring(GetNodeCount() - 1)
            ReDim Preserve Constraint(GetNodeCount() - 1)
            ReDim Preserve NodalLoad(GetNodeCount() - 1)

            Analyzed = False

        End Sub

        ''' <summary>
        ''' Stores the arguments as given. The result methods index Material(pmaterial - 1),
        ''' Section(psection - 1) and Node(node1 - 1) with them, so they must be existing 1-based
        ''' numbers.
        ''' </summary>
        Sub AddElement(ByVal pmaterial As Long, ByVal psection As Long, ByVal node1 As Long, ByVal node2 As Long, ByVal HinegeI As Boolean, ByVal HinegeJ As Boolean)
            NumELEMENTS += 1

            ReDim Preserve Element(NumELEMENTS - 1)


            Element(NumELEMENTS - 1).Material = pmaterial
            Element(NumELEMENTS - 1).Section = psection
            Element(NumELEMENTS - 1).NodeI = node1
            Element(NumELEMENTS - 1).NodeJ = node2
            Element(NumELEMENTS - 1).HingeI = HinegeI
            Element(NumELEMENTS - 1).HingeJ = HinegeJ

            ' The new ElementalLoad slot holds default zeros, so a new element starts unloaded.
            ReDim Preserve ElementalLoad(NumELEMENTS - 1)

            Analyzed = False

        End Sub


        ''' <summary>
        ''' Knode is 1-based. The three components overwrite any earlier load on that node rather
        ''' than adding to it.
        ''' </summary>
        Sub SetNodalLoad(ByVal Knode As Long, fx As Double, fy As Double, mz As Double)

            NodalLoad(Knode - 1).FX = fx
            NodalLoad(Knode - 1).FY = fy
            NodalLoad(Knode - 1).MZ = mz

            Analyzed = False

        End Sub

        Sub SetElementalLoad(kk As Integer, ByVal FXi As Double, ByVal FXj As Double, ByVal FYi As Double, ByVal FYj As Double)

            ElementalLoad(kk - 1).fXi = FXi
            ElementalLoad(kk - 1).fXj = FXj
            ElementalLoad(kk - 1).fYi = FYi
            ElementalLoad(kk - 1).fYj = FYj

            Analyzed = False

        End Sub

        ''' <summary>
        ''' Empties geometry, properties, supports and loads and zeroes the accelerations. NumDOFs
        ''' and the stiffness and result matrices are left untouched. Erase sets each array to
        ''' Nothing, and the next ReDim Preserve in an Add method creates a new one.
        ''' </summary>
        Sub ClearModel()
            NumMATERIALS = 0
            NumSECTIONS = 0
            SetNodeCount(0)
            NumELEMENTS = 0
            AccelerationX = 0.0#
            AccelerationY = 0.0#

            Erase Material
            Erase Section
            Erase Node
            Erase Element
            Erase Constraint
            Erase NodalLoad
            Erase ElementalLoad
            Erase Spring

            Analyzed = False

        End Sub

        ''' <summary>
        ''' Deletes every element that uses material K, removes K by shifting later materials down
        ''' one slot, and lowers element references above K. For example, with materials 1 to 3,
        ''' removing 2 moves material 3 into Material(1) and changes element references from 3 to 2.
        ''' </summary>
        Sub RemoveMaterial(ByVal K As Long)

            Dim llll As Long
            Dim kk As Integer
            Dim ll As Long

            'this sub deletes a material

            'deleting material might affect elements specified with that material number

            'delete all those elements first

DoAgain:

            ' The For bound is fixed when the loop starts, but RemoveElement shortens Element and
            ' lowers NumELEMENTS. Jumping back restarts the scan on the shorter list, so the
            ' element shifted into slot kk is not skipped and no index runs past the end.
            For kk = 1 To NumELEMENTS

                If Element(kk - 1).Material = K Then
                    RemoveElement(kk)
                    GoTo DoAgain
                End If
            Next kk

            'Eliminate Material data structure


            For llll = K + 1 To NumMATERIALS

                Material(llll - 2).Name = Material(llll - 1).Name
                Material(llll - 2).Density = Material(llll - 1).Density
                Material(llll - 2).E = Material(llll - 1).E

            Next llll

            ' Drops the last slot, which is now a duplicate after the shift. With a single
            ' material the bound becomes -1, leaving an empty array.
            ReDim Preserve Material(NumMATERIALS - 2)

            'now adjust Element material values to accomodate change in material numbering

            For ll = 1 To NumELEMENTS

                ' Only references above K need lowering. No element still refers to K, because
                ' those elements were deleted first.
                If Element(ll - 1).Material > K Then
                    Element(ll - 1).Material -= 1
                End If

            Next ll

            'now adjust NumMaterials

            NumMATERIALS -= 1

            Analyzed = False

        End Sub

        ''' <summary>
        ''' Works like RemoveMaterial but on sections: it deletes elements using section K, shifts
        ''' later sections down and lowers element references above K.
        ''' </summary>
        Sub RemoveSection(ByVal K As Long)

            Dim llll As Long
            Dim kk As Integer
            Dim ll As Long

            'this sub deletes a section
            'deleting section might affect elements specified with that section number
            'delete all those elements first

DoAgain:

            ' Restarts the scan after each deletion for the same reason as in RemoveMaterial.
            For kk = 1 To NumELEMENTS

                If Element(kk - 1).Section = K Then
                    RemoveElement(kk)
                    GoTo DoAgain
                End If
            Next kk

            'Eliminate Section data structure

            For llll = K + 1 To NumSECTIONS

                Section(llll - 2).Name = Section(llll - 1).Name
                Section(llll - 2).Area = Section(llll - 1).Area
                Section(llll - 2).I = Section(llll - 1).I

            Next llll

            ReDim Preserve Section(NumSECTIONS - 2)

            'now adjust Element Section values to accomodate change in section numbering

            For ll = 1 To NumELEMENTS

                ' References equal to K are already gone with their elements, so only those above
                ' K shift down by one.
                If Element(ll - 1).Section > K Then
                    Element(ll - 1).Section -= 1
                End If

            Next ll

            'now adjust NumSections

            NumSECTIONS -= 1

            Analyzed = False

        End Sub

        ''' <summary>
        ''' When WithElementConnected is True, the first connected element found raises an OK/Cancel
        ''' box. Cancel returns with the model unchanged, and OK continues. Connected elements are
        ''' then deleted, node K's data is removed by shifting later nodes down, and element node
        ''' references above K drop by one.
        ''' </summary>
        Sub RemoveNode(K As Long, WithElementConnected As Boolean)

            Dim lp As Long
            Dim ll As Long
            Dim llll As Long
            Dim kk As Integer
            Dim WhatToDoWithConnectedElements As MsgBoxResult


            'this sub deletes a node

            'deleting node will delete all its connected elements and lead to a partially disconnected model

            'warn if withelementconnected is true

            If WithElementConnected = True Then

                'see if there is any element connected
                For lp = 1 To NumELEMENTS

                    ' Only the first connected element raises the prompt, and Exit For ends the
                    ' scan after OK.
                    If Element(lp - 1).NodeI = K Or Element(lp - 1).NodeJ = K Then

                        'At least one element is connected
                        WhatToDoWithConnectedElements = MsgBox(StringTable.hu(-1870154577), MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name)

                        If WhatToDoWithConnectedElements = MsgBoxResult.Cancel Then
                            Exit Sub

                        ElseIf WhatToDoWithConnectedElements = MsgBoxResult.Ok Then
                            'delete node and all connected elements
                            Exit For

                        End If

                    End If
                Next lp
            End If


            'we are here either because no element was connected when deletion was called or user opted to delete the offending elements too
            If WithElementConnected = False Or WhatToDoWithConnectedElements = MsgBoxResult.Ok Then

' If WithElementConnected is True and no element is connected, the prompt result keeps its default
' value and this block is skipped; nothing refers to K in that case.
DoAgain:
                ' Each deletion restarts the scan because RemoveElement shortens the list below a
                ' For bound that was fixed at entry.
                For kk = 1 To NumELEMENTS

                    If Element(kk - 1).NodeI = K Or Element(kk - 1).NodeJ = K Then

                        RemoveElement(kk)

                        GoTo DoAgain

                    End If

                Next kk

            End If

            'Eliminate first all Element data structures

            'for elements that are easy to do without messing with the node table
            'Otherwise the messing with the node table is cut from under the element structure
            'VERY IMPORTANT!!!

            'Eliminate Node data structure

            For llll = K + 1 To GetNodeCount()

                ' Coordinates, constraint, spring and nodal load shift together so each node's
                ' data stays aligned. For example, with nodes 1 to 4 and K = 2, node 3 moves to
                ' index 1 and node 4 to index 2.
                Node(llll - 2).X = Node(llll - 1).X
                Node(llll - 2).Y = Node(llll - 1).Y

                Constraint(llll - 2).DXCon = Constraint(llll - 1).DXCon
                Constraint(llll - 2).DYCon = Constraint(llll - 1).DYCon
                Constraint(llll - 2).RZCon = Constraint(llll - 1).RZCon

                Spring(llll - 2).DXStif = Spring(llll - 1).DXStif
                Spring(llll - 2).DYStif = Spring(llll - 1).DYStif
                Spring(llll - 2).RZStif = Spring(llll - 1).RZStif

                NodalLoad(llll - 2).FX = NodalLoad(llll - 1).FX
                NodalLoad(llll - 2).FY = NodalLoad(llll - 1).FY
                NodalLoad(llll - 2).MZ = NodalLoad(llll - 1).MZ

            Next llll

            ' Every per-node array is cut to one fewer entry before SetNodeCount lowers the count
            ' at the end.
            ReDim Preserve Node(GetNodeCount() - 2)

            ReDim Preserve Constraint(GetNodeCount() - 2)
            ReDim Preserve Spring(GetNodeCount() - 2)

            ReDim Preserve NodalLoad(GetNodeCount() - 2)


            'now adjust Element node values to accomodate change in node numbering

            For ll = 1 To NumELEMENTS

                ' Follows the shift. An element from node 4 to node 3 becomes 3 to 2 after node 2
                ' is removed. No reference equal to K remains, because the connected elements were
                ' deleted above.
                If Element(ll - 1).NodeI > K Then
                    Element(ll - 1).NodeI -= 1
                End If

                If Element(ll - 1).NodeJ > K Then
                    Element(ll - 1).NodeJ -= 1
                End If

            Next ll

            'now adjust NumNodes
            SetNodeCount(GetNodeCount() - 1)

            Analyzed = False

        End Sub

        ''' <summary>
        ''' Removes element elementNum (1-based) and its load by shifting later elements down, so
        ''' their numbers drop by one. Its end nodes stay in the model even if no other element uses
        ''' them.
        ''' </summary>
        Sub RemoveElement(ByVal elementNum As Long)

            Dim jjj As Long

            'this sub deletes an element


            'Delete Element data structure

            For jjj = elementNum + 1 To NumELEMENTS

                Element(jjj - 2).NodeI = Element(jjj - 1).NodeI
                Element(jjj - 2).NodeJ = Element(jjj - 1).NodeJ
                Element(jjj - 2).Material = Element(jjj - 1).Material
                Element(jjj - 2).Section = Element(jjj - 1).Section
                Element(jjj - 2).HingeI = Element(jjj - 1).HingeI
                Element(jjj - 2).HingeJ = Element(jjj - 1).HingeJ

                ElementalLoad(jjj - 2).fXi = ElementalLoad(jjj - 1).fXi
                ElementalLoad(jjj - 2).fXj = ElementalLoad(jjj - 1).fXj
                ElementalLoad(jjj - 2).fYi = ElementalLoad(jjj - 1).fYi
                ElementalLoad(jjj - 2).fYj = ElementalLoad(jjj - 1).fYj

            Next jjj

            ' Both per-element arrays shrink together so ElementalLoad stays indexed like Element.
            ReDim Preserve ElementalLoad(NumELEMENTS - 2)
            ReDim Preserve Element(NumELEMENTS - 2)

            'now adjust Numelements
            NumELEMENTS -= 1

            Analyzed = False

        End Sub

        ''' <summary>
        ''' Zeroing all three components is what HasNodalLoad and CountNodalLoadedNodes read as an
        ''' unloaded node.
        ''' </summary>
        Sub ClearNodalLoad(ByVal P As Long)

            'this sub deletes or removes nodal loads

            NodalLoad(P - 1).FX = 0.0
            NodalLoad(P - 1).FY = 0.0
            NodalLoad(P - 1).MZ = 0.0

            Analyzed = False

        End Sub

        ''' <summary>
        ''' Zeroing all four intensities is what HasElementalLoad and CountLoadedElements read as an
        ''' unloaded element.
        ''' </summary>
        Sub ClearElementalLoad(ByVal P As Long)

            'this sub deletes or removes elemental load

            ElementalLoad(P - 1).fXi = 0.0
            ElementalLoad(P - 1).fXj = 0.0
            ElementalLoad(P - 1).fYi = 0.0
            ElementalLoad(P - 1).fYj = 0.0

            Analyzed = False

        End Sub

        ''' <summary>
        ''' Swaps the end nodes and, with them, the hinge flags and the end intensities, so the same
        ''' hinges and loads stay at the same physical ends while the member axis reverses. For
        ''' example, 1 to 5 with a hinge at 1, fYi = 2 and fYj = 6 becomes 5 to 1 with the hinge at
        ''' J, fYi = 6 and fYj = 2.
        ''' </summary>
        Sub ReverseElement(P As Long)
            Dim z1 As Long
            Dim z2 As Long
            Dim HingeI, HingeJ As Boolean

            z1 = Element(P - 1).NodeI
            z2 = Element(P - 1).NodeJ
            HingeI = Element(P - 1).HingeI
            HingeJ = Element(P - 1).HingeJ

            Element(P - 1).NodeI = z2
            Element(P - 1).NodeJ = z1
            Element(P - 1).HingeI = HingeJ
            Element(P - 1).HingeJ = HingeI

            Dim qTemp As Double = ElementalLoad(P - 1).fXi
            ElementalLoad(P - 1).fXi = ElementalLoad(P - 1).fXj
            ElementalLoad(P - 1).fXj = qTemp
            qTemp = ElementalLoad(P - 1).fYi
            ElementalLoad(P - 1).fYi = ElementalLoad(P - 1).fYj
            ElementalLoad(P - 1).fYj = qTemp

            Analyzed = False

        End Sub

        ''' <summary>
        ''' Counts nodes with any nonzero FX, FY or MZ. A node with several nonzero components
        ''' counts once.
        ''' </summary>
        Function CountNodalLoadedNodes() As Long
            Dim BC As Long = 0
            Dim int As Long

            For int = 0 To GetNodeCount() - 1
                If NodalLoad(int).FX <> 0 OrElse NodalLoad(int).FY <> 0 OrElse NodalLoad(int).MZ <> 0 Then BC += 1
            Next int

            Return BC
        End Function

        ''' <summary>
        ''' Counts elements with any nonzero stored end intensity. Acceleration-derived loads are
        ''' not included in the test.
        ''' </summary>
        Function CountLoadedElements()
            Dim BC As Long = 0
            Dim int As Long
            For int = 0 To NumELEMENTS - 1
                If ElementalLoad(int).fXi <> 0 OrElse ElementalLoad(int).fXj <> 0 OrElse ElementalLoad(int).fYi <> 0 OrElse ElementalLoad(int).fYj <> 0 Then BC += 1
            Next int
            Return BC
        End Function

        ''' <summary>
        ''' Counts nodes with at least one restrained direction.
        ''' </summary>
        Function CountRestrainedNodes()
            Dim BC As Long = 0
            Dim int As Integer
            For int = 0 To GetNodeCount() - 1
                If Constraint(int).DXCon = True OrElse Constraint(int).DYCon = True OrElse Constraint(int).RZCon = True Then BC += 1
            Next int
            Return BC
        End Function

        ''' <summary>
        ''' Counts nodes with a nonzero spring stiffness in any direction.
        ''' </summary>
        Function CountSpringSupportedNodes()
            Dim BC As Long = 0
            Dim int As Integer
            For int = 0 To GetNodeCount() - 1
                If Spring(int).DXStif <> 0 OrElse Spring(int).DYStif <> 0 OrElse Spring(int).RZStif <> 0 Then BC += 1
            Next int
            Return BC
        End Function

        ''' <summary>
        ''' K is a 1-based material number. Returns True at the first element that uses it; those
        ''' are the elements RemoveMaterial would delete.
        ''' </summary>
        Function IsMaterialInUse(K As Integer) As Boolean

            Dim ll As Integer

            'material K is being considered for deletion

            'see if material K is being used by any element.. if yes, then warn

            For ll = 1 To NumELEMENTS

                If Element(ll - 1).Material = K Then

                    Return True

                End If
            Next ll

            Return False

        End Function

        ''' <summary>
        ''' K is a 1-based section number. Returns True at the first element that uses it; those are
        ''' the elements RemoveSection would delete.
        ''' </summary>
        Function IsSectionInUse(K As Integer) As Boolean

            Dim ll As Integer

            'section K is being considered for deletion

            'see if section K is being used by any element.. if yes, then warn

            For ll = 1 To NumELEMENTS

                If Element(ll - 1).Section = K Then

                    Return True

                End If
            Next ll

            Return False

        End Function

        ''' <summary>
        ''' L is 1-based. Returns True when at least one of the three directions is restrained.
        ''' </summary>
        Function IsNodeRestrained(L As Long) As Boolean

            'this function will tell if user selected node has a constraint at it or not

            'if yes then return true else false

            If Constraint(L - 1).DXCon = True OrElse Constraint(L - 1).DYCon = True OrElse Constraint(L - 1).RZCon = True Then

                Return True

            End If

            Return False

        End Function

        ''' <summary>
        ''' L is 1-based. Returns True when any of the three spring stiffnesses is nonzero.
        ''' </summary>
        Function IsNodeSprung(L As Long) As Boolean

            'this function will tell if user selected node has a spring at it or not

            'if yes then return true else false

            If Spring(L - 1).DXStif <> 0 OrElse Spring(L - 1).DYStif <> 0 OrElse Spring(L - 1).RZStif <> 0 Then

                Return True

            End If

            Return False

        End Function

        ''' <summary>
        ''' True if node kk is either end of some element, which are the elements RemoveNode would
        ''' delete.
        ''' </summary>
        Function IsNodeConnected(kk As Long) As Boolean

            'this function will tell if user selected node has any elements connected

            'if yes then return true else false

            Dim ll As Integer

            For ll = 1 To NumELEMENTS

                If Element(ll - 1).NodeI = kk Or Element(ll - 1).NodeJ = kk Then

                    Return True

                End If

            Next ll

            Return False

        End Function

        ''' <summary>
        ''' True if any of the node's three load components is nonzero, matching what ClearNodalLoad
        ''' resets.
        ''' </summary>
        Function HasNodalLoad(P As Long) As Boolean

            'this function will tell if user selected node has a nodal load at it or not

            'if yes then return true else false

            If NodalLoad(P - 1).FX <> 0.0 OrElse NodalLoad(P - 1).FY <> 0.0 OrElse NodalLoad(P - 1).MZ <> 0.0 Then

                Return True

            End If

            Return False

        End Function

        ''' <summary>
        ''' True if any of the four stored intensities is nonzero. Acceleration loads are not
        ''' included.
        ''' </summary>
        Function HasElementalLoad(L As Long) As Boolean

            'this function will tell if user selected element has a elemental load at it or not

            'if yes then return true else false

            If ElementalLoad(L - 1).fXi <> 0.0 OrElse ElementalLoad(L - 1).fXj <> 0.0 OrElse ElementalLoad(L - 1).fYi <> 0.0 OrElse ElementalLoad(L - 1).fYj <> 0.0 Then

                Return True

            End If

            Return False

        End Function

        ''' <summary>
        ''' Element K keeps its node I, its number and its hinge I. New nodes are appended at equal
        ''' spacing along the chord, and new elements with K's material and section are appended
        ''' after the last element; the last of them ends at K's original node J. With lpp below 2
        ''' the method returns or does nothing useful, so callers pass 2 or more.
        ''' </summary>
        Sub SubdivideElement(ByVal K As Long, ByVal lpp As Integer)

            'this subroutine divides element K into lpp number of elements. Lastly, the hinge condition of original K is lost and applied to last number element..

            If lpp = 1 Then Exit Sub

            Dim lll As Integer
            ' The number of nodes and elements added. For example, lpp = 3 adds two of each.
            Dim newCount As Integer = lpp - 1

            Dim qq1 As Double
            Dim qq2 As Double
            Dim ll As Integer
            Dim llll As Integer

            Dim qspecial1 As Double
            Dim qspecial2 As Double

            'first we will get the original last/J node

            Dim z1 As Long
            Dim z2 As Long

            z1 = Element(K - 1).NodeI
            z2 = Element(K - 1).NodeJ

            Dim a5_1 As Double = Node(z1 - 1).X
            Dim a6_1 As Double = Node(z1 - 1).Y

            Dim ophingej As Boolean

            Dim a5_2 As Double = Node(z2 - 1).X
            Dim a6_2 As Double = Node(z2 - 1).Y

            ' The original end intensities are saved before K's load is overwritten, because every
            ' piece is interpolated from them.
            qq1 = ElementalLoad(K - 1).fXi
            qq2 = ElementalLoad(K - 1).fYi
            qspecial1 = ElementalLoad(K - 1).fXj
            qspecial2 = ElementalLoad(K - 1).fYj


            ' Per-node arrays grow by newCount. The new Spring, Constraint and NodalLoad slots
            ' keep default values, so the new nodes carry no supports or loads.
            ReDim Preserve Node(GetNodeCount() - 1 + newCount)
            ReDim Preserve NodalLoad(GetNodeCount() - 1 + newCount)
            ReDim Preserve Spring(GetNodeCount() - 1 + newCount)
            ReDim Preserve Constraint(GetNodeCount() - 1 + newCount)

            ReDim Preserve Element(NumELEMENTS - 1 + newCount)
            ReDim Preserve ElementalLoad(NumELEMENTS - 1 + newCount)


            'Add new nodes

            For ll = 1 To newCount

                Node(GetNodeCount() - 1 + ll).X = a5_1 + (((a5_2 - a5_1) / lpp) * ll)
                Node(GetNodeCount() - 1 + ll).Y = a6_1 + (((a6_2 - a6_1) / lpp) * ll)

            Next ll

            ' GetNodeCount() returns the old count until the end of this method. So count + 1,
            ' written just below as K's new node J, is the first appended node. The original J
            ' hinge is saved here for the last piece.
            ophingej = Element(K - 1).HingeJ

            'change node numbers for original K element

            Element(K - 1).NodeJ = GetNodeCount() + 1
            Element(K - 1).HingeJ = False

            ElementalLoad(K - 1).fXi = qq1
            ' K carries the first 1/lpp of the linear load. For example, fYi = 0, fYj = 6 and lpp
            ' = 3 give K 0 to 2.
            ElementalLoad(K - 1).fXj = qq1 + (((qspecial1 - qq1) / lpp))
            ElementalLoad(K - 1).fYi = qq2
            ElementalLoad(K - 1).fYj = qq2 + (((qspecial2 - qq2) / lpp))

            'define elemental loads for new elements about to be added
            For lll = 1 To newCount

                Element(NumELEMENTS - 1 + lll).Material = Element(K - 1).Material
                Element(NumELEMENTS - 1 + lll).Section = Element(K - 1).Section

                ' New element lll covers fractions lll/lpp to (lll + 1)/lpp. In the same example
                ' the two new elements get 2 to 4 and 4 to 6, so the pieces reproduce the original
                ' distribution.
                ElementalLoad(NumELEMENTS - 1 + lll).fXi = qq1 + (((qspecial1 - qq1) / lpp) * (lll))
                ElementalLoad(NumELEMENTS - 1 + lll).fXj = qq1 + (((qspecial1 - qq1) / lpp) * (lll + 1))

                ElementalLoad(NumELEMENTS - 1 + lll).fYi = qq2 + (((qspecial2 - qq2) / lpp) * (lll))
                ElementalLoad(NumELEMENTS - 1 + lll).fYj = qq2 + (((qspecial2 - qq2) / lpp) * (lll + 1))


            Next lll


            'add now new elements
            For llll = 1 To newCount - 1

                ' Interior pieces join consecutive new nodes. For example, with two existing nodes
                ' and lpp = 3, the middle piece runs from node 3 to node 4.
                Element(NumELEMENTS - 1 + llll).NodeI = GetNodeCount() + (llll)
                Element(NumELEMENTS - 1 + llll).NodeJ = GetNodeCount() + (llll) + 1

            Next llll

            Element(NumELEMENTS - 1 + newCount).NodeI = GetNodeCount() + (newCount)
            Element(NumELEMENTS - 1 + newCount).NodeJ = z2
            Element(NumELEMENTS - 1 + newCount).HingeJ = ophingej


            'change total number of nodes and elements

            SetNodeCount(GetNodeCount() + newCount)
            NumELEMENTS += newCount

            Analyzed = False

        End Sub

        ''' <summary>
        ''' Euclidean distance between the two end nodes. For example, nodes at (0,0) and (3,4) give
        ''' 5.
        ''' </summary>
        Function GetElementLength(elementNum As Long) As Double

            'this function gets the length for Element elementNum...

            Dim i, j As Long
            Dim a1 As Double
            Dim a2 As Double
            Dim a3 As Double
            Dim a4 As Double


            i = Element(elementNum - 1).NodeI
            j = Element(elementNum - 1).NodeJ

            a1 = Node(i - 1).X
            a2 = Node(i - 1).Y
            a3 = Node(j - 1).X
            a4 = Node(j - 1).Y

            Return Math.Sqrt(((a1 - a3) ^ 2) + ((a2 - a4) ^ 2))

        End Function

        ''' <summary>
        ''' Returns the minimum corner and the maximum corner of all node coordinates, seeded from
        ''' Node(0), so at least one node must exist. For example, nodes (1,5), (4,2) and (-2,3)
        ''' give (-2,2) and (4,5).
        ''' </summary>
        Function GetBoundingBox() As MathGeometry.TwoDPoint()
            Dim ll As Long

            Dim CoOrdinate(1) As MathGeometry.TwoDPoint

            Dim Node0X As Double
            Dim Highest0X As Double
            Dim Node0Y As Double
            Dim Highest0Y As Double

            Node0X = Node(0).X
            Node0Y = Node(0).Y

            Highest0X = Node(0).X
            Highest0Y = Node(0).Y

            For ll = 2 To GetNodeCount()
                If Node(ll - 1).X < Node0X Then
                    Node0X = Node(ll - 1).X
                End If

                If Node(ll - 1).X > Highest0X Then
                    Highest0X = Node(ll - 1).X
                End If

                If Node(ll - 1).Y < Node0Y Then
                    Node0Y = Node(ll - 1).Y
                End If

                If Node(ll - 1).Y > Highest0Y Then
                    Highest0Y = Node(ll - 1).Y
                End If
            Next ll

            Dim node0 As New MathGeometry.TwoDPoint
            Dim nodet As New MathGeometry.TwoDPoint

            node0.X = Node0X
            node0.Y = Node0Y
            nodet.X = Highest0X
            nodet.Y = Highest0Y

            CoOrdinate(0) = node0
            CoOrdinate(1) = nodet

            Return CoOrdinate

        End Function

        ''' <summary>
        ''' MemberwiseClone copies field values, so the copy shares the original's arrays and
        ''' matrices, and an edit to Node or Element through either object shows in both. DeepCopy
        ''' in ModelAndAnalysis serializes the model to make an independent copy.
        ''' </summary>
        Function ShallowCopy() As ModelStructure
            Return DirectCast(Me.MemberwiseClone(), ModelStructure)
        End Function

        ''' <summary>
        ''' Finds where the member-axis component of the linear load, including the acceleration
        ''' load, crosses zero; that is where the axial force has an interior extremum. Returns NaN
        ''' when that component is constant or the crossing falls outside 0 to length.
        ''' </summary>
        Function AxialExtremumPosition(elementNum As Long) As Double

            Dim area, density, qiLocal, zeroLocation, result, qjLocal, length As Double
            Dim angle As Single
            Dim nodeI As Long = Element(elementNum - 1).NodeI
            Dim nodeJ As Long = Element(elementNum - 1).NodeJ
            Dim qxI, qxJ, qyI, qyJ As Double
            Dim loadI, loadJ, localLoadI, localLoadJ As MathGeometry.TwoDPoint

            Dim pointI As New PointF(Node(nodeI - 1).X, Node(nodeI - 1).Y)
            Dim pointJ As New PointF(Node(nodeJ - 1).X, Node(nodeJ - 1).Y)

            length = MathGeometry.Distance(pointI, pointJ)

            density = Material(Element(elementNum - 1).Material - 1).Density
            area = Section(Element(elementNum - 1).Section - 1).Area

            ' Both ends get the same acceleration term, so a uniform acceleration load shifts the
            ' whole distribution without changing its slope.
            qxI = ElementalLoad(elementNum - 1).fXi + (density * area * AccelerationX)
            qxJ = ElementalLoad(elementNum - 1).fXj + (density * area * AccelerationX)
            qyI = ElementalLoad(elementNum - 1).fYi + (density * area * AccelerationY)
            qyJ = ElementalLoad(elementNum - 1).fYj + (density * area * AccelerationY)

            Dim direction As New ComplexNumbers.ComplexNumber(pointJ.X - pointI.X, pointJ.Y - pointI.Y)
            angle = direction.Argument()

            loadI = New MathGeometry.TwoDPoint(qxI, qyI)
            loadJ = New MathGeometry.TwoDPoint(qxJ, qyJ)

            ' Rotating by minus the member angle gives the load components along the member (X)
            ' and across it (Y).
            localLoadI = MathGeometry.RotatePoint(loadI, -angle)
            localLoadJ = MathGeometry.RotatePoint(loadJ, -angle)

            qiLocal = localLoadI.X
            qjLocal = localLoadJ.X

            If qjLocal = qiLocal Then
                result = Double.NaN
            Else
                ' Zero of q(x) = qi + (qj - qi)x/L. For example, qi = -2, qj = 4 and L = 6 give x
                ' = 2.
                zeroLocation = -qiLocal / (qjLocal - qiLocal) * length
                ' A crossing outside the member is not a point on the member, so it is reported as
                ' NaN, like the constant case.
                If zeroLocation < 0 OrElse zeroLocation > length Then
                    result = Double.NaN
                Else
                    result = zeroLocation
                End If
            End If

            Return result

        End Function

        ''' <summary>
        ''' Same method as AxialExtremumPosition, applied to the transverse load component. Returns
        ''' NaN when there is no load, the component is constant, or the crossing lies off the
        ''' member.
        ''' </summary>
        Function ShearExtremumPosition(elementNum As Long) As Double

            Dim area, density, zeroLocation, result, qiLocal, length, qxI, qxJ, qyI, qyJ As Double
            Dim angle As Single
            Dim nodeI As Long = Element(elementNum - 1).NodeI
            Dim nodeJ As Long = Element(elementNum - 1).NodeJ
            Dim qjLocal As Double
            Dim loadI, loadJ, localLoadI, localLoadJ As MathGeometry.TwoDPoint

            Dim pointI As New PointF(Node(nodeI - 1).X, Node(nodeI - 1).Y)
            Dim pointJ As New PointF(Node(nodeJ - 1).X, Node(nodeJ - 1).Y)

            length = MathGeometry.Distance(pointI, pointJ)

            density = Material(Element(elementNum - 1).Material - 1).Density
            area = Section(Element(elementNum - 1).Section - 1).Area

            qxI = ElementalLoad(elementNum - 1).fXi + (density * area * AccelerationX)
            qxJ = ElementalLoad(elementNum - 1).fXj + (density * area * AccelerationX)
            qyI = ElementalLoad(elementNum - 1).fYi + (density * area * AccelerationY)
            qyJ = ElementalLoad(elementNum - 1).fYj + (density * area * AccelerationY)

            ' Exits before any geometry is computed when the element carries no load at all.
            If qxI = 0 AndAlso qxJ = 0 AndAlso qyI = 0 AndAlso qyJ = 0 Then
                Return Double.NaN
            End If

            Dim direction As New ComplexNumbers.ComplexNumber(pointJ.X - pointI.X, pointJ.Y - pointI.Y)
            angle = direction.Argument()

            loadI = New MathGeometry.TwoDPoint(qxI, qyI)
            loadJ = New MathGeometry.TwoDPoint(qxJ, qyJ)

            localLoadI = MathGeometry.RotatePoint(loadI, -angle)
            localLoadJ = MathGeometry.RotatePoint(loadJ, -angle)

            qiLocal = localLoadI.Y
            qjLocal = localLoadJ.Y

            If qiLocal = qjLocal Then
                result = Double.NaN
            Else
                zeroLocation = -qiLocal / (qjLocal - qiLocal) * length
                If zeroLocation < 0 OrElse zeroLocation > length Then
                    result = Double.NaN
                Else
                    result = zeroLocation
                End If
            End If

            Return result

        End Function

        ''' <summary>
        ''' Returns two positions, with NaN where a position is absent. The arguments passed to
        ''' NumberFormatter.QuadraticRoots are the coefficients of (qj-qi)/L·x² + 2qi·x + 2Vi, which is twice Vi
        ''' + qi·x + (qj-qi)·x²/(2L). Here q is the transverse local load and Vi is the shear at I.
        ''' GetMaxElementForces uses these positions as candidate moment extremes.
        ''' </summary>
        Function ShearZeroPositions(elementNum As Long) As Double()
            Dim kk As Integer
            Dim zeroPoints(1) As Double
            Dim roots(1) As Double
            Dim area, cosA, density, length, negSinA, shearI, qxI, qxJ, qyI, qyJ, shearJ As Double
            Dim nodeI As Long = Element(elementNum - 1).NodeI
            Dim nodeJ As Long = Element(elementNum - 1).NodeJ
            Dim sinA As Double

            Dim pointI As New PointF(Node(nodeI - 1).X, Node(nodeI - 1).Y)
            Dim pointJ As New PointF(Node(nodeJ - 1).X, Node(nodeJ - 1).Y)

            length = MathGeometry.Distance(pointI, pointJ)
            ' Direction cosines of the member. For example, a member from (0,0) to (0,2) gives
            ' cosA = 0 and sinA = 1.
            cosA = (pointJ.X - pointI.X) / length
            sinA = (pointJ.Y - pointI.Y) / length

            density = Material(Element(elementNum - 1).Material - 1).Density
            area = Section(Element(elementNum - 1).Section - 1).Area

            qxI = ElementalLoad(elementNum - 1).fXi + density * area * AccelerationX
            qxJ = ElementalLoad(elementNum - 1).fXj + density * area * AccelerationX
            qyI = ElementalLoad(elementNum - 1).fYi + density * area * AccelerationY
            qyJ = ElementalLoad(elementNum - 1).fYj + density * area * AccelerationY

            negSinA = -sinA

            ' The local load is (cosA·qx + sinA·qy, -sinA·qx + cosA·qy). For a member along +y, a
            ' global load of (0, 5) becomes axial 5 and transverse 0.
            Dim localLoadI As New MathGeometry.TwoDPoint(cosA * qxI - negSinA * qyI, negSinA * qxI + cosA * qyI)
            Dim localLoadJ As New MathGeometry.TwoDPoint(cosA * qxJ - negSinA * qyJ, negSinA * qxJ + cosA * qyJ)

            ' Shears come from columns 1 and 4 of the element's result row, so
            ' RESULTSElementLocalForcesMAT must be filled.
            shearI = RESULTSElementLocalForcesMAT.Item(elementNum - 1, 1)
            shearJ = RESULTSElementLocalForcesMAT.Item(elementNum - 1, 4)

            ' Magnitudes below 1e-10 are set to exactly 0, so round-off cannot change the sign
            ' test below.
            If Math.Abs(shearI) < 0.0000000001 Then
                shearI = 0
            End If

            If Math.Abs(shearJ) < 0.0000000001 Then
                shearJ = 0
            End If

            ' With no transverse load the shear is constant along the member, so no isolated
            ' positions exist.
            If localLoadI.Y = 0 AndAlso localLoadJ.Y = 0 Then
                zeroPoints(0) = Double.NaN
                zeroPoints(1) = Double.NaN
            ElseIf localLoadI.Y = localLoadJ.Y AndAlso shearI * shearJ < 0 Then
                ' A uniform transverse load with end shears of opposite sign also yields two NaNs,
                ' without solving the quadratic.
                zeroPoints(0) = Double.NaN
                zeroPoints(1) = Double.NaN
            Else
                ' Example: qi = 0, qj = 6, L = 3 and Vi = -4 give 2x² - 8 with roots ±2. The root
                ' -2 is dropped as off the member, leaving 2 and NaN.
                roots = NumberFormatter.QuadraticRoots((localLoadJ.Y - localLoadI.Y) / length, 2 * localLoadI.Y, 2 * shearI)
                For kk = 0 To 1
                    ' A root is kept only if it is real and lies within 0 to length. The order of
                    ' the two entries follows QuadraticRoots.
                    If Double.IsNaN(roots(kk)) OrElse roots(kk) < 0 OrElse roots(kk) > length Then
                        zeroPoints(kk) = Double.NaN
                    Else
                        zeroPoints(kk) = roots(kk)
                    End If
                Next kk
            End If

            Return zeroPoints

        End Function

        ''' <summary>
        ''' Returns two positions, with NaN where a position is absent, at which axialI + qi·x + (qj
        ''' - qi)·x²/(2L) is zero. Here qi and qj are the member-axis load components, including the
        ''' acceleration load, and axialI is column 0 of the element's result row.
        ''' GetMaxElementForces does not call this method.
        ''' </summary>
        Function AxialZeroPositions(elementNum As Long) As Double()
            Dim kk As Integer
            Dim zeroPoints(1) As Double
            Dim cosA, length, qxI, qyI As Double
            Dim roots(1) As Double
            Dim area, density, qxJ, qyJ, negSinA, sinA, axialI As Double
            Dim nodeI As Long = Element(elementNum - 1).NodeI
            Dim nodeJ As Long = Element(elementNum - 1).NodeJ
            Dim axialJ As Double

            Dim pointI As New PointF(Node(nodeI - 1).X, Node(nodeI - 1).Y)
            Dim pointJ As New PointF(Node(nodeJ - 1).X, Node(nodeJ - 1).Y)

            length = MathGeometry.Distance(pointI, pointJ)
            cosA = (pointJ.X - pointI.X) / length
            sinA = (pointJ.Y - pointI.Y) / length

            density = Material(Element(elementNum - 1).Material - 1).Density
            area = Section(Element(elementNum - 1).Section - 1).Area

            qxI = ElementalLoad(elementNum - 1).fXi + density * area * AccelerationX
            qxJ = ElementalLoad(elementNum - 1).fXj + density * area * AccelerationX
            qyI = ElementalLoad(elementNum - 1).fYi + density * area * AccelerationY
            qyJ = ElementalLoad(elementNum - 1).fYj + density * area * AccelerationY

            negSinA = -sinA

            Dim localLoadI As New MathGeometry.TwoDPoint(cosA * qxI - negSinA * qyI, negSinA * qxI + cosA * qyI)
            Dim localLoadJ As New MathGeometry.TwoDPoint(cosA * qxJ - negSinA * qyJ, negSinA * qxJ + cosA * qyJ)

            axialI = RESULTSElementLocalForcesMAT.Item(elementNum - 1, 0)
            axialJ = RESULTSElementLocalForcesMAT.Item(elementNum - 1, 3)

            ' With no axial load the expression is constant, so no isolated positions exist.
            If localLoadI.X = 0 AndAlso localLoadJ.X = 0 Then
                zeroPoints(0) = Double.NaN
                zeroPoints(1) = Double.NaN
            ElseIf localLoadI.X = localLoadJ.X AndAlso axialI * axialJ < 0 Then
                ' A uniform axial load with end axial forces of opposite sign also yields two NaNs
                ' without solving.
                zeroPoints(0) = Double.NaN
                zeroPoints(1) = Double.NaN
            Else
                ' The first coefficient is (qjLocal - qiLocal)/(2L) written with global
                ' components, and the second is qiLocal. For example, qi = 0, qj = 4, L = 2 and
                ' axialI = -1 give x² - 1, so the root 1 is kept and -1 becomes NaN.
                roots = NumberFormatter.QuadraticRoots(-(cosA * (qxI - qxJ)) / (2 * length) - sinA * (qyI - qyJ) / (2 * length), cosA * qxI + sinA * qyI, axialI)
                For kk = 0 To 1
                    If Double.IsNaN(roots(kk)) OrElse roots(kk) < 0 OrElse roots(kk) > length Then
                        zeroPoints(kk) = Double.NaN
                    Else
                        zeroPoints(kk) = roots(kk)
                    End If
                Next kk
            End If

            Return zeroPoints

        End Function

        ''' <summary>
        ''' Matches the one-argument shape of NumberFormatter.ScalarFunction. It evaluates whichever
        ''' element PassElement currently names, so that field must be set before each use.
        ''' </summary>
        Function GetMomentAtPassElement(x As Double) As Double
            Return GetMomentAt(PassElement, x)
        End Function

        ''' <summary>
        ''' Searches 0 to member length for zeros of this element's GetMomentAt through
        ''' NumberFormatter.FindRoots, passing 10 and 1000 as its remaining arguments. Returns the
        ''' positions FindRoots gives.
        ''' </summary>
        Function MomentZeroPositions(elementNum As Long) As Double()
            Dim length As Double
            Dim nodeI, nodeJ As Long
            Dim fn As New NumberFormatter.ScalarFunction(AddressOf GetMomentAtPassElement)

            ' Must be set before NumberFormatter.FindRoots calls the callback; a nested search on another
            ' element would overwrite it.
            PassElement = elementNum

            nodeI = Element(elementNum - 1).NodeI
            nodeJ = Element(elementNum - 1).NodeJ

            Dim roots() As Double

            Dim pointI As New PointF(Node(nodeI - 1).X, Node(nodeI - 1).Y)
            Dim pointJ As New PointF(Node(nodeJ - 1).X, Node(nodeJ - 1).Y)

            length = MathGeometry.Distance(pointI, pointJ)

            roots = NumberFormatter.FindRoots(fn, 0, length, 10, 1000)
            Return roots

        End Function

        Function GetAxialForceAt(elementNum As Long, x As Double) As Double
            Dim area, density, length As Double
            Dim nodeI As Long = Element(elementNum - 1).NodeI
            Dim nodeJ As Long = Element(elementNum - 1).NodeJ
            Dim axialI, dx, xPart, dy, yPart, qxI, qxJ, qyI, qyJ As Double

            Dim pointI As New PointF(Node(nodeI - 1).X, Node(nodeI - 1).Y)
            Dim pointJ As New PointF(Node(nodeJ - 1).X, Node(nodeJ - 1).Y)

            length = MathGeometry.Distance(pointI, pointJ)

            dx = pointJ.X - pointI.X
            dy = pointJ.Y - pointI.Y
            xPart = dx * x / length
            yPart = dy * x / length

            density = Material(Element(elementNum - 1).Material - 1).Density
            area = Section(Element(elementNum - 1).Section - 1).Area

            qxI = ElementalLoad(elementNum - 1).fXi + density * area * AccelerationX
            qxJ = ElementalLoad(elementNum - 1).fXj + density * area * AccelerationX
            qyI = ElementalLoad(elementNum - 1).fYi + density * area * AccelerationY
            qyJ = ElementalLoad(elementNum - 1).fYj + density * area * AccelerationY

            axialI = RESULTSElementLocalForcesMAT.Item(elementNum - 1, 0)

            Return BeamFormulas.AxialForceAt(axialI, qxI, qxJ, qyI, qyJ, xPart, yPart, length, x)

        End Function

        Function GetShearForceAt(elementNum As Long, x As Double) As Double
            Dim area, density, length As Double
            Dim nodeI As Long = Element(elementNum - 1).NodeI
            Dim nodeJ As Long = Element(elementNum - 1).NodeJ
            Dim dx, xPart, dy, yPart, qxI, qxJ, qyI, qyJ, shearI As Double

            Dim pointI As New PointF(Node(nodeI - 1).X, Node(nodeI - 1).Y)
            Dim pointJ As New PointF(Node(nodeJ - 1).X, Node(nodeJ - 1).Y)

            length = MathGeometry.Distance(pointI, pointJ)

            dx = pointJ.X - pointI.X
            dy = pointJ.Y - pointI.Y
            xPart = dx * x / length
            yPart = dy * x / length

            density = Material(Element(elementNum - 1).Material - 1).Density
            area = Section(Element(elementNum - 1).Section - 1).Area

            qxI = ElementalLoad(elementNum - 1).fXi + density * area * AccelerationX
            qxJ = ElementalLoad(elementNum - 1).fXj + density * area * AccelerationX
            qyI = ElementalLoad(elementNum - 1).fYi + density * area * AccelerationY
            qyJ = ElementalLoad(elementNum - 1).fYj + density * area * AccelerationY

            shearI = RESULTSElementLocalForcesMAT.Item(elementNum - 1, 1)

            Return BeamFormulas.ShearForceAt(shearI, qxI, qxJ, qyI, qyJ, xPart, yPart, length, x)

        End Function

        ''' <summary>
        ''' Uses the shear and moment at I. Positions exactly at either end are answered from the
        ''' result table, and all other positions go to BeamFormulas.MomentAt.
        ''' </summary>
        Function GetMomentAt(elementNum As Long, x As Double) As Double
            Dim area, density, length, momentI, momentJ As Double
            Dim nodeI As Long = Element(elementNum - 1).NodeI
            Dim nodeJ As Long = Element(elementNum - 1).NodeJ
            Dim dx, xPart, dy, yPart, qxI, qxJ, qyI, qyJ, shearI As Double

            Dim pointI As New PointF(Node(nodeI - 1).X, Node(nodeI - 1).Y)
            Dim pointJ As New PointF(Node(nodeJ - 1).X, Node(nodeJ - 1).Y)

            length = MathGeometry.Distance(pointI, pointJ)

            dx = pointJ.X - pointI.X
            dy = pointJ.Y - pointI.Y
            xPart = dx * x / length
            yPart = dy * x / length

            density = Material(Element(elementNum - 1).Material - 1).Density
            area = Section(Element(elementNum - 1).Section - 1).Area

            qxI = ElementalLoad(elementNum - 1).fXi + density * area * AccelerationX
            qxJ = ElementalLoad(elementNum - 1).fXj + density * area * AccelerationX
            qyI = ElementalLoad(elementNum - 1).fYi + density * area * AccelerationY
            qyJ = ElementalLoad(elementNum - 1).fYj + density * area * AccelerationY

            shearI = RESULTSElementLocalForcesMAT.Item(elementNum - 1, 1)
            momentI = RESULTSElementLocalForcesMAT.Item(elementNum - 1, 2)
            momentJ = RESULTSElementLocalForcesMAT.Item(elementNum - 1, 5)

            ' End moments within 1e-10 of zero are reported as exactly 0.
            If Math.Abs(momentI) < 0.0000000001 Then
                momentI = 0
            End If

            If Math.Abs(momentJ) < 0.0000000001 Then
                momentJ = 0
            End If

            If x = 0 Then
                Return momentI
            End If

            ' The J-end value is returned with its sign flipped, so a stored momentJ of 5 reads -5
            ' at x = length, while momentI is returned as stored.
            If x = length Then
                Return -momentJ
            End If

            Return BeamFormulas.MomentAt(momentI, shearI, qxI, qxJ, qyI, qyJ, xPart, yPart, length, x)

        End Function

        ''' <summary>
        ''' Works out the member's end deflections and end rotations, then passes them with the
        ''' global end displacements and global loads to BeamFormulas.ComputeNodeDisplacement for
        ''' position x from node I. Needs RESULTSNodesDisplacementsMAT.
        ''' </summary>
        Function GetDeflectionAt(elementNum As Long, x As Double) As MathGeometry.TwoDPoint
            Dim length, EI As Double
            Dim nodeI As Long = Element(elementNum - 1).NodeI
            Dim nodeJ As Long = Element(elementNum - 1).NodeJ
            Dim area, rotationI, rotationJ, density, localDispYI, localDispYJ As Double
            Dim hingeAtI, hingeAtJ As Boolean
            Dim angle As Single
            Dim dx, dy, E As Double
            Dim dispI, dispJ As MathGeometry.TwoDPoint
            Dim dispXI, dispXJ, dispYI, dispYJ, EA As Double
            Dim loadI, loadJ As MathGeometry.TwoDPoint
            Dim qxI, qxJ, qyI, qyJ, inertia As Double
            Dim localDispI, localDispJ, localLoadI, localLoadJ As MathGeometry.TwoDPoint

            Dim pointI As New PointF(Node(nodeI - 1).X, Node(nodeI - 1).Y)
            Dim pointJ As New PointF(Node(nodeJ - 1).X, Node(nodeJ - 1).Y)

            length = MathGeometry.Distance(pointI, pointJ)

            dx = pointJ.X - pointI.X
            dy = pointJ.Y - pointI.Y

            E = Material(Element(elementNum - 1).Material - 1).E
            area = Section(Element(elementNum - 1).Section - 1).Area
            inertia = Section(Element(elementNum - 1).Section - 1).I

            EI = E * inertia
            EA = E * area

            density = Material(Element(elementNum - 1).Material - 1).Density

            qxI = ElementalLoad(elementNum - 1).fXi + density * area * AccelerationX
            qxJ = ElementalLoad(elementNum - 1).fXj + density * area * AccelerationX
            qyI = ElementalLoad(elementNum - 1).fYi + density * area * AccelerationY
            qyJ = ElementalLoad(elementNum - 1).fYj + density * area * AccelerationY

            loadI = New MathGeometry.TwoDPoint(qxI, qyI)
            loadJ = New MathGeometry.TwoDPoint(qxJ, qyJ)

            dispXI = RESULTSNodesDisplacementsMAT.Item(nodeI - 1, 0)
            dispYI = RESULTSNodesDisplacementsMAT.Item(nodeI - 1, 1)
            dispXJ = RESULTSNodesDisplacementsMAT.Item(nodeJ - 1, 0)
            dispYJ = RESULTSNodesDisplacementsMAT.Item(nodeJ - 1, 1)

            dispI = New MathGeometry.TwoDPoint(dispXI, dispYI)
            dispJ = New MathGeometry.TwoDPoint(dispXJ, dispYJ)

            Dim direction As New ComplexNumbers.ComplexNumber(pointJ.X - pointI.X, pointJ.Y - pointI.Y)
            angle = direction.Argument()

            ' Loads and nodal displacements are rotated into member axes. Only their transverse
            ' (Y) parts are used below, for the chord rotation and the load terms.
            localLoadI = MathGeometry.RotatePoint(loadI, -angle)
            localLoadJ = MathGeometry.RotatePoint(loadJ, -angle)
            localDispI = MathGeometry.RotatePoint(dispI, -angle)
            localDispJ = MathGeometry.RotatePoint(dispJ, -angle)

            localDispYI = localDispI.Y
            localDispYJ = localDispJ.Y

            Dim loadSlope, loadStart As MathGeometry.TwoDPoint

            loadStart.X = localLoadI.X
            loadSlope.X = localLoadJ.X - localLoadI.X
            loadStart.Y = localLoadI.Y
            loadSlope.Y = localLoadJ.Y - localLoadI.Y

            ' check hinge conditions

            hingeAtI = Element(elementNum - 1).HingeI
            hingeAtJ = Element(elementNum - 1).HingeJ

            ' With both ends rigid, each member end rotates with its node.
            If Not hingeAtI AndAlso Not hingeAtJ Then
                rotationI = RESULTSNodesDisplacementsMAT.Item(nodeI - 1, 2)
                rotationJ = RESULTSNodesDisplacementsMAT.Item(nodeJ - 1, 2)
            ElseIf hingeAtI AndAlso Not hingeAtJ Then
                rotationJ = RESULTSNodesDisplacementsMAT.Item(nodeJ - 1, 2)
                rotationI = 3 / (2 * length) * (localDispYJ - localDispYI) - rotationJ / 2 + loadStart.Y * length ^ 3 / (48 * EI) + loadSlope.Y * length ^ 3 / (120 * EI)
            ElseIf Not hingeAtI AndAlso hingeAtJ Then
                rotationI = RESULTSNodesDisplacementsMAT.Item(nodeI - 1, 2)
                rotationJ = 3 / (2 * length) * (localDispYJ - localDispYI) - rotationI / 2 - loadStart.Y * length ^ 3 / (48 * EI) - loadSlope.Y * length ^ 3 / (80 * EI)
            ElseIf hingeAtI AndAlso hingeAtJ Then
                rotationI = (localDispYJ - localDispYI) / length + loadStart.Y * length ^ 3 / (24 * EI) + loadSlope.Y * length ^ 3 * 7 / (360 * EI)
                rotationJ = (localDispYJ - localDispYI) / length - loadStart.Y * length ^ 3 / (24 * EI) - loadSlope.Y * length ^ 3 / (45 * EI)
            End If

            Return BeamFormulas.ComputeNodeDisplacement(EA, EI, x, dx, dy, length, dispI, dispJ, rotationI, rotationJ, loadI, loadJ)

        End Function

        ''' <summary>
        ''' Returns the largest absolute axial force, shear and moment over all elements, in that
        ''' order, or zeros when there are no elements. For each element the candidates are both
        ''' ends plus the interior points from AxialExtremumPosition, ShearExtremumPosition and
        ''' ShearZeroPositions, evaluated with BeamFormulas.
        ''' </summary>
        Function GetMaxElementForces() As Double()
            Dim ll As Integer
            Dim length As Double
            Dim momentLocations(3), momentValues(3) As Double
            Dim axialLocations(2) As Double
            Dim shearLocations(2) As Double
            Dim xPart, yPart As Double
            Dim axialValues(2) As Double
            Dim shearValues(2) As Double
            Dim maxima(2) As Double
            Dim area, density, dx, dy, qxI, qxJ, qyI, qyJ, shearI As Double
            Dim maxAxial As Double = 0
            Dim maxShear As Double = 0
            Dim maxMoment As Double = 0
            Dim momentZeroPoints() As Double
            Dim momentI, axialI As Double
            Dim nodeI, nodeJ As Long
            Dim axialJ, momentJ, shearJ As Double
            Dim pointI, pointJ As PointF

            For ll = 1 To NumELEMENTS

                nodeI = Element(ll - 1).NodeI
                nodeJ = Element(ll - 1).NodeJ

                pointI.X = Node(nodeI - 1).X
                pointI.Y = Node(nodeI - 1).Y
                pointJ.X = Node(nodeJ - 1).X
                pointJ.Y = Node(nodeJ - 1).Y

                length = MathGeometry.Distance(pointI, pointJ)

                ' dx and dy, together with length, turn a distance along the member into the
                ' global offsets xPart and yPart, as in GetAxialForceAt.
                dx = Node(Element(ll - 1).NodeJ - 1).X - Node(Element(ll - 1).NodeI - 1).X
                dy = Node(Element(ll - 1).NodeJ - 1).Y - Node(Element(ll - 1).NodeI - 1).Y

                density = Material(Element(ll - 1).Material - 1).Density
                area = Section(Element(ll - 1).Section - 1).Area

                ' Acceleration loads are folded into the end intensities the same way as in the
                ' single-point methods, so the values agree with those methods.
                qxI = ElementalLoad(ll - 1).fXi + density * area * AccelerationX
                qxJ = ElementalLoad(ll - 1).fXj + density * area * AccelerationX
                qyI = ElementalLoad(ll - 1).fYi + density * area * AccelerationY
                qyJ = ElementalLoad(ll - 1).fYj + density * area * AccelerationY

                axialI = RESULTSElementLocalForcesMAT.Item(ll - 1, 0)
                shearI = RESULTSElementLocalForcesMAT.Item(ll - 1, 1)
                momentI = RESULTSElementLocalForcesMAT.Item(ll - 1, 2)
                axialJ = RESULTSElementLocalForcesMAT.Item(ll - 1, 3)
                shearJ = RESULTSElementLocalForcesMAT.Item(ll - 1, 4)
                momentJ = RESULTSElementLocalForcesMAT.Item(ll - 1, 5)

                axialLocations(0) = 0
                axialValues(0) = Math.Abs(axialI)
                axialLocations(1) = length
                axialValues(1) = Math.Abs(axialJ)
                axialLocations(2) = AxialExtremumPosition(ll)
                If Double.IsNaN(axialLocations(2)) Then
                    axialValues(2) = Double.NaN
                Else
                    xPart = axialLocations(2) / length * dx
                    yPart = axialLocations(2) / length * dy
                    axialValues(2) = Math.Abs(BeamFormulas.AxialForceAt(axialI, qxI, qxJ, qyI, qyJ, xPart, yPart, length, axialLocations(2)))
                End If

                shearLocations(0) = 0
                shearValues(0) = Math.Abs(shearI)
                shearLocations(1) = length
                shearValues(1) = Math.Abs(shearJ)
                shearLocations(2) = ShearExtremumPosition(ll)
                If Double.IsNaN(shearLocations(2)) Then
                    shearValues(2) = Double.NaN
                Else
                    xPart = shearLocations(2) / length * dx
                    yPart = shearLocations(2) / length * dy
                    shearValues(2) = Math.Abs(-BeamFormulas.ShearForceAt(shearI, qxI, qxJ, qyI, qyJ, xPart, yPart, length, shearLocations(2)))
                End If

                momentLocations(0) = 0
                momentValues(0) = Math.Abs(momentI)
                momentLocations(1) = length
                momentValues(1) = Math.Abs(momentJ)

                ' The positions from ShearZeroPositions serve as candidate interior moment
                ' extremes, and up to two are checked.
                momentZeroPoints = ShearZeroPositions(ll)

                momentLocations(2) = momentZeroPoints(0)
                If Double.IsNaN(momentLocations(2)) Then
                    momentValues(2) = Double.NaN
                Else
                    xPart = momentLocations(2) / length * dx
                    yPart = momentLocations(2) / length * dy
                    momentValues(2) = Math.Abs(BeamFormulas.MomentAt(momentI, shearI, qxI, qxJ, qyI, qyJ, xPart, yPart, length, momentLocations(2)))
                End If

                momentLocations(3) = momentZeroPoints(1)
                If Double.IsNaN(momentLocations(3)) Then
                    momentValues(3) = Double.NaN
                Else
                    xPart = momentLocations(3) / length * dx
                    yPart = momentLocations(3) / length * dy
                    momentValues(3) = Math.Abs(BeamFormulas.MomentAt(momentI, shearI, qxI, qxJ, qyI, qyJ, xPart, yPart, length, momentLocations(3)))
                End If

                ' Enumerable.Max over a Double array ranks NaN below every number, so NaN entries
                ' for absent candidates are passed over, because the end values are always
                ' present.
                maxAxial = Math.Max(Math.Abs(axialValues.Max()), maxAxial)
                maxShear = Math.Max(Math.Abs(shearValues.Max()), maxShear)
                maxMoment = Math.Max(Math.Abs(momentValues.Max()), maxMoment)

            Next ll

            maxima(0) = maxAxial
            maxima(1) = maxShear
            maxima(2) = maxMoment

            Return maxima

        End Function

        ''' <summary>
        ''' Samples GetDeflectionAt at 51 equally spaced points per element (every 0.2 on a member
        ''' of length 10). Returns the largest absolute X or Y component found, or 0 when there are
        ''' no elements.
        ''' </summary>
        Function GetMaxDeflection() As Double
            Dim ll As Long
            Dim kk As Long
            Dim numSegments As Integer = 50
            Dim maxDX As Double = 0
            Dim maxDY As Double = 0
            Dim nodeI, nodeJ As Long
            Dim length, x As Double
            Dim pointI, pointJ As PointF

            For ll = 1 To NumELEMENTS

                nodeI = Element(ll - 1).NodeI
                nodeJ = Element(ll - 1).NodeJ

                pointI.X = Node(nodeI - 1).X
                pointI.Y = Node(nodeI - 1).Y
                pointJ.X = Node(nodeJ - 1).X
                pointJ.Y = Node(nodeJ - 1).Y

                length = MathGeometry.Distance(pointI, pointJ)

                For kk = 0 To numSegments
                    x = kk / numSegments * length
                    Dim deflection As MathGeometry.TwoDPoint = GetDeflectionAt(ll, x)
                    maxDX = Math.Max(Math.Abs(deflection.X), maxDX)
                    maxDY = Math.Max(Math.Abs(deflection.Y), maxDY)
                Next kk

            Next ll

            Return Math.Max(maxDX, maxDY)

        End Function

        ''' <summary>
        ''' Returns the largest absolute applied FX or FY over all nodes. The x and y reactions are
        ''' included only when includeReactions is True and Analyzed is True. Moments are handled by
        ''' GetMaxNodalMoment.
        ''' </summary>
        Function GetMaxNodalForce(includeReactions As Boolean) As Double
            Dim maxForce As Double = 0
            Dim kk, ll As Integer

            For kk = 1 To GetNodeCount()
                If Math.Abs(NodalLoad(kk - 1).FX) > maxForce Then
                    maxForce = Math.Abs(NodalLoad(kk - 1).FX)
                End If
                If Math.Abs(NodalLoad(kk - 1).FY) > maxForce Then
                    maxForce = Math.Abs(NodalLoad(kk - 1).FY)
                End If
            Next kk

            If includeReactions AndAlso Analyzed Then
                For ll = 1 To GetNodeCount()
                    If Math.Abs(RESULTSConstraintSpringReactionsMAT.Item(ll - 1, 0)) > maxForce Then
                        maxForce = Math.Abs(RESULTSConstraintSpringReactionsMAT.Item(ll - 1, 0))
                    End If
                    If Math.Abs(RESULTSConstraintSpringReactionsMAT.Item(ll - 1, 1)) > maxForce Then
                        maxForce = Math.Abs(RESULTSConstraintSpringReactionsMAT.Item(ll - 1, 1))
                    End If
                Next ll
            End If

            Return maxForce

        End Function

        ''' <summary>
        ''' Returns the largest absolute applied MZ, plus the moment reactions under the same
        ''' includeReactions and Analyzed condition as GetMaxNodalForce.
        ''' </summary>
        Function GetMaxNodalMoment(includeReactions As Boolean) As Double
            Dim maxMoment As Double = 0
            Dim kk, ll As Integer

            For kk = 1 To GetNodeCount()
                If Math.Abs(NodalLoad(kk - 1).MZ) > maxMoment Then
                    maxMoment = Math.Abs(NodalLoad(kk - 1).MZ)
                End If
            Next kk

            If includeReactions AndAlso Analyzed Then
                For ll = 1 To GetNodeCount()
                    If Math.Abs(RESULTSConstraintSpringReactionsMAT.Item(ll - 1, 2)) > maxMoment Then
                        maxMoment = Math.Abs(RESULTSConstraintSpringReactionsMAT.Item(ll - 1, 2))
                    End If
                Next ll
            End If

            Return maxMoment

        End Function

        ''' <summary>
        ''' nodeNum is an Object, so each comparison with the Long node numbers is resolved at run
        ''' time. An element counts once even when both of its ends are at nodeNum.
        ''' </summary>
        Function CountElementsAtNode(nodeNum As Object) As Long
            Dim count As Integer = 0
            Dim kk As Long

            For kk = 1 To NumELEMENTS
                If Element(kk - 1).NodeI = nodeNum OrElse Element(kk - 1).NodeJ = nodeNum Then
                    count += 1
                End If
            Next kk

            Return count

        End Function

        ''' <summary>
        ''' Counts hinged ends rather than elements, so an element with both ends at nodeNum and
        ''' both ends hinged counts twice.
        ''' </summary>
        Function CountHingesAtNode(nodeNum As Object) As Long
            Dim count As Integer = 0
            Dim kk As Long

            For kk = 1 To NumELEMENTS
                If Element(kk - 1).NodeI = nodeNum AndAlso Element(kk - 1).HingeI Then
                    count += 1
                End If
                If Element(kk - 1).NodeJ = nodeNum AndAlso Element(kk - 1).HingeJ Then
                    count += 1
                End If
            Next kk

            Return count

        End Function

        ''' <summary>
        ''' For each node, excessHinges = connected - 1 - hinges. A value of 0 leaves the node
        ''' alone, -1 (every connected end hinged) releases one hinge, and 1 or more adds that many
        ''' hinges to rigid ends. Afterwards every rotational constraint and rotational spring is
        ''' cleared. For example, a node with three elements and no hinges gets two hinges.
        ''' </summary>
        Function RemoveDanglingHinges()
            Dim ll As Integer
            Dim kk, jj, mm, added, excessHinges, connected, hinges As Long

            For ll = 1 To GetNodeCount()

                connected = CountElementsAtNode(ll)
                hinges = CountHingesAtNode(ll)
                excessHinges = connected - 1 - hinges

                Select Case excessHinges
                    Case 0

                    ' Releases only the first hinge found at this node, which brings the excess
                    ' back to 0.
                    Case -1
                        For kk = 1 To NumELEMENTS
                            If Element(kk - 1).NodeI = ll AndAlso Element(kk - 1).HingeI Then
                                Element(kk - 1).HingeI = False
                                Exit For
                            End If
                            If Element(kk - 1).NodeJ = ll AndAlso Element(kk - 1).HingeJ Then
                                Element(kk - 1).HingeJ = False
                                Exit For
                            End If
                        Next kk

                    ' ElseIf hinges at most one end of each element per pass, and the loop stops
                    ' once added equals excessHinges. Values below -1 match no case and leave the
                    ' node unchanged.
                    Case Is >= 1
                        added = 0
                        For jj = 1 To NumELEMENTS
                            If Element(jj - 1).NodeI = ll AndAlso Not Element(jj - 1).HingeI Then
                                Element(jj - 1).HingeI = True
                                added += 1
                            ElseIf Element(jj - 1).NodeJ = ll AndAlso Not Element(jj - 1).HingeJ Then
                                Element(jj - 1).HingeJ = True
                                added += 1
                            End If
                            If added = excessHinges Then
                                Exit For
                            End If
                        Next jj
                End Select

            Next ll

            ' Rotational supports and rotational springs are removed at every node, and the model
            ' is marked not analyzed.
            For mm = 1 To GetNodeCount()
                If Constraint(mm - 1).RZCon Then
                    Constraint(mm - 1).RZCon = False
                End If
                If Spring(mm - 1).RZStif <> 0 Then
                    Spring(mm - 1).RZStif = 0
                End If
            Next mm

            Analyzed = False

        End Function

        Function GetElementEndForcesGlobal(elementNum As Long) As Double()

            Dim length, angle, qxI, qyI, dx, dy, totalX, totalY As Double
            Dim endForces(3) As Double
            Dim inertialX, qxJ, inertialY, qyJ, nodeIX, nodeIY, area, axialI, axialJ, density As Double
            Dim globalXI, globalXJ, globalYI, globalYJ As Double
            Dim momentXI, momentXJ, momentYI, momentYJ As Double
            Dim momentI, momentJ As Double

            Dim nodeI As Long = Element(elementNum - 1).NodeI
            Dim nodeJ As Long = Element(elementNum - 1).NodeJ

            nodeIX = Node(nodeI - 1).X
            nodeIY = Node(nodeI - 1).Y

            Dim shearI, shearJ As Double

            Dim nodeJX As Double = Node(nodeJ - 1).X
            Dim nodeJY As Double = Node(nodeJ - 1).Y

            length = GetElementLength(elementNum)

            density = Material(Element(elementNum - 1).Material - 1).Density
            area = Section(Element(elementNum - 1).Section - 1).Area

            qxI = ElementalLoad(elementNum - 1).fXi
            qxJ = ElementalLoad(elementNum - 1).fXj
            qyI = ElementalLoad(elementNum - 1).fYi
            qyJ = ElementalLoad(elementNum - 1).fYj

            Dim inertiaMomentXI, inertiaMomentXJ, inertiaMomentYI, inertiaMomentYJ, sumX, sumY, sumMomentI, sumMomentJ As Double

            ' The acceleration load is kept apart from fXi to fYj here. It is uniform, so its
            ' resultant is inertiaLoad × length acting at mid-length.
            Dim inertiaLoadX As Double = density * area * AccelerationX
            Dim inertiaLoadY As Double = density * area * AccelerationY

            Dim direction As New ComplexNumbers.ComplexNumber(nodeJX - nodeIX, nodeJY - nodeIY)
            angle = direction.Argument()

            totalX = MathGeometry.TrapezoidalResultant(qxI, qxJ, length)
            totalY = MathGeometry.TrapezoidalResultant(qyI, qyJ, length)

            inertialX = inertiaLoadX * length
            inertialY = inertiaLoadY * length

            dy = nodeJY - nodeIY
            dx = nodeJX - nodeIX

            axialI = RESULTSElementLocalForcesMAT.Item(elementNum - 1, 0)
            shearI = RESULTSElementLocalForcesMAT.Item(elementNum - 1, 1)
            momentI = RESULTSElementLocalForcesMAT.Item(elementNum - 1, 2)
            axialJ = RESULTSElementLocalForcesMAT.Item(elementNum - 1, 3)
            shearJ = RESULTSElementLocalForcesMAT.Item(elementNum - 1, 4)
            momentJ = RESULTSElementLocalForcesMAT.Item(elementNum - 1, 5)

            'global forces at node i and node j
            globalXI = axialI * Math.Cos(angle) - shearI * Math.Sin(angle)
            ' The local-to-global conversion for a member at 90° turns axial N into global Y and
            ' shear V into global -X.
            globalXJ = axialJ * Math.Cos(angle) - shearJ * Math.Sin(angle)

            sumX = totalX + inertialX + globalXI + globalXJ

            globalYI = axialI * Math.Sin(angle) + shearI * Math.Cos(angle)
            globalYJ = axialJ * Math.Sin(angle) + shearJ * Math.Cos(angle)

            sumY = totalY + inertialY + globalYI + globalYJ

            ' When the X resultant is zero, the centroid form is replaced by qxI·L·dy/6, which
            ' gives the same value at both ends.
            If totalX <> 0.0 Then
                momentXI = -totalX * MathGeometry.TrapezoidalCentroid(qxI, qxJ, length) * Math.Sin(angle)
                momentXJ = totalX * MathGeometry.TrapezoidalCentroid(qxJ, qxI, length) * Math.Sin(angle)
            Else
                momentXI = qxI * length * dy / 6
                momentXJ = qxI * length * dy / 6
            End If

            inertiaMomentXI = -inertialX * length / 2 * Math.Sin(angle)
            inertiaMomentXJ = inertialX * length / 2 * Math.Sin(angle)

            ' The Y load mirrors the X case: Fy times its x lever arm (centroid distance times
            ' cos(angle)), with the same zero-resultant substitute using dx.
            If totalY <> 0.0 Then
                momentYI = totalY * MathGeometry.TrapezoidalCentroid(qyI, qyJ, length) * Math.Cos(angle)
                momentYJ = -totalY * MathGeometry.TrapezoidalCentroid(qyJ, qyI, length) * Math.Cos(angle)
            Else
                momentYI = -qyI * length * dx / 6
                momentYJ = -qyI * length * dx / 6
            End If

            inertiaMomentYI = inertialY * length / 2 * Math.Cos(angle)
            inertiaMomentYJ = -inertialY * length / 2 * Math.Cos(angle)

            sumMomentI = momentXI + momentYI + inertiaMomentXI + inertiaMomentYI + momentI + momentJ - globalXJ * dy + globalYJ * dx
            sumMomentJ = momentXJ + momentYJ + inertiaMomentXJ + inertiaMomentYJ + momentI + momentJ + globalXI * dy - globalYI * dx

            endForces(0) = sumX
            endForces(1) = sumY
            endForces(2) = sumMomentI
            endForces(3) = sumMomentJ

            Return endForces

        End Function

        ''' <summary>
        ''' Sums over the whole model the nodal loads, the reactions, the distributed element loads
        ''' and the acceleration loads in global X and Y, and their moments about the origin with
        ''' anticlockwise positive. Returns {X, Y, moment}. Needs
        ''' RESULTSConstraintSpringReactionsMAT. For example, a nodal FY of 10 at (3,0) adds 30 to
        ''' the moment.
        ''' </summary>
        Function GetTotalResultants() As Double()
            Dim lab, lid As Integer
            Dim length As Double

            Dim lii(2) As Double

            Dim nodeIX, nodeIY, angle, qxI, qyI, totalX, totalY, area, density, qxJ, qyJ As Double
            Dim nodeI, nodeJ As Long
            Dim sumInertiaX, sumReactX, sumDistX, sumLoadX, sumInertiaY, sumReactY, sumDistY, sumLoadY, sumInertiaMoment, sumReactMoment, sumDistMoment, sumLoadMoment As Double
            Dim nodeJX, nodeJY, inertialX, inertialY, momentX, momentY, resultX, resultY, resultMoment, inertiaLoadX, inertiaLoadY, dx, dy, inertiaMomentX, inertiaMomentY As Double

            For lab = 1 To GetNodeCount()

                sumLoadX += NodalLoad(lab - 1).FX
                sumLoadY += NodalLoad(lab - 1).FY

                'add moment generated by this nodal load about origin

                'moment is taken as anti-clock...thumb out of paper

                sumLoadMoment += ((-NodalLoad(lab - 1).FX * Node(lab - 1).Y) + (NodalLoad(lab - 1).FY * Node(lab - 1).X) + (NodalLoad(lab - 1).MZ))

                sumReactX += RESULTSConstraintSpringReactionsMAT.Item(lab - 1, 0)
                sumReactY += RESULTSConstraintSpringReactionsMAT.Item(lab - 1, 1)

                ' Reactions add to the sums exactly as loads do, with their moment taken from
                ' column 2.
                sumReactMoment += ((-RESULTSConstraintSpringReactionsMAT.Item(lab - 1, 0) * Node(lab - 1).Y) + (RESULTSConstraintSpringReactionsMAT.Item(lab - 1, 1) * Node(lab - 1).X) + (RESULTSConstraintSpringReactionsMAT.Item(lab - 1, 2)))

            Next lab

            For lid = 1 To NumELEMENTS

                nodeI = Element(lid - 1).NodeI
                nodeJ = Element(lid - 1).NodeJ

                nodeIX = Node(nodeI - 1).X
                nodeIY = Node(nodeI - 1).Y
                nodeJX = Node(nodeJ - 1).X
                nodeJY = Node(nodeJ - 1).Y

                length = GetElementLength(lid)

                density = Material(Element(lid - 1).Material - 1).Density
                area = Section(Element(lid - 1).Section - 1).Area

                qxI = ElementalLoad(lid - 1).fXi
                qxJ = ElementalLoad(lid - 1).fXj
                qyI = ElementalLoad(lid - 1).fYi
                qyJ = ElementalLoad(lid - 1).fYj

                inertiaLoadX = density * area * AccelerationX
                inertiaLoadY = density * area * AccelerationY

                Dim direction As New ComplexNumbers.ComplexNumber(nodeJX - nodeIX, nodeJY - nodeIY)
                angle = direction.Argument()

                totalX = MathGeometry.TrapezoidalResultant(qxI, qxJ, length)
                totalY = MathGeometry.TrapezoidalResultant(qyI, qyJ, length)

                inertialX = inertiaLoadX * length
                inertialY = inertiaLoadY * length

                dy = nodeJY - nodeIY
                dx = nodeJX - nodeIX

                sumDistX += totalX
                sumDistY += totalY
                sumInertiaX += inertialX
                sumInertiaY += inertialY

                If totalX <> 0.0 Then
                    momentX = -totalX * (nodeIY + MathGeometry.TrapezoidalCentroid(qxI, qxJ, length) * Math.Sin(angle))
                Else
                    momentX = qxI * length * dy / 6
                End If

                ' The acceleration resultant acts at the member midpoint.
                inertiaMomentX = -inertialX * (nodeIY + length / 2 * Math.Sin(angle))

                If totalY <> 0.0 Then
                    momentY = totalY * (nodeIX + MathGeometry.TrapezoidalCentroid(qyI, qyJ, length) * Math.Cos(angle))
                Else
                    momentY = -qyI * length * dx / 6
                End If

                inertiaMomentY = inertialY * (nodeIX + length / 2 * Math.Cos(angle))

                sumDistMoment += momentX + momentY
                sumInertiaMoment += inertiaMomentX + inertiaMomentY

            Next lid

            ' Loads and reactions enter with the same sign, so each sum is the net force or moment
            ' on the whole model.
            resultX = sumLoadX + sumReactX + sumDistX + sumInertiaX
            resultY = sumLoadY + sumReactY + sumDistY + sumInertiaY
            resultMoment = sumLoadMoment + sumReactMoment + sumDistMoment + sumInertiaMoment

            lii(0) = resultX      'x
            lii(1) = resultY      'y
            lii(2) = resultMoment       'moment

            Return lii

        End Function

    End Class

End Module
