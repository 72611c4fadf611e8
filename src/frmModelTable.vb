''' <summary>
''' The grid dialog of the model's nodes, nodal loads, elements or element loads (TableKind). One
''' row per node or element, row k-1 holding number k. OK checks every
''' cell first and changes nothing if one is refused; then it writes the table into the model
''' through ModelStructure and, if the model changed, records the history and redraws.
''' </summary>
Public Class frmModelTable

    Public Enum TableKind
        Nodes
        NodalLoads
        Elements
        ElementLoads
    End Enum

    Private ReadOnly _kind As TableKind

    Public Sub New(ByVal kind As TableKind)
        ' This call is required by the designer.
        InitializeComponent()
        _kind = kind
    End Sub

    Private Sub frmModelTable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim m As ModelAndAnalysis.ModelStructure = ModelAndAnalysis.Model
        Dim startRow As Long
        Select Case _kind
            Case TableKind.Nodes
                Me.Text = "Nodes"
                AddColumns(New String() {"X", "Y", "DX", "DY", "RZ", "kX", "kY", "kRZ"}, 2, 4)
                ' A cell left empty shows and reads as its NullValue: a new node has no springs.
                For c As Integer = 5 To 7
                    ValuesGrid.Columns(c).DefaultCellStyle.NullValue = "0"
                Next
                For k As Long = 1 To m.GetNodeCount()
                    AddRow(k, m.Node(k - 1).X, m.Node(k - 1).Y, m.Constraint(k - 1).DXCon, m.Constraint(k - 1).DYCon, m.Constraint(k - 1).RZCon, _
                           m.Spring(k - 1).DXStif, m.Spring(k - 1).DYStif, m.Spring(k - 1).RZStif)
                Next
                startRow = AppState.TableStartNode
            Case TableKind.NodalLoads
                Me.Text = "Nodal loads"
                AddColumns(New String() {"FX", "FY", "MZ"}, -1, -1)
                For k As Long = 1 To m.GetNodeCount()
                    AddRow(k, m.NodalLoad(k - 1).FX, m.NodalLoad(k - 1).FY, m.NodalLoad(k - 1).MZ)
                Next
                startRow = AppState.TableStartNode
            Case TableKind.Elements
                Me.Text = "Elements"
                AddColumns(New String() {"Material", "Section", "Node I", "Node J", "Hinge I", "Hinge J"}, 4, 5)
                ValuesGrid.Columns(0).DefaultCellStyle.NullValue = "1"
                ValuesGrid.Columns(1).DefaultCellStyle.NullValue = "1"
                For k As Long = 1 To m.NumELEMENTS
                    AddRow(k, m.Element(k - 1).Material, m.Element(k - 1).Section, m.Element(k - 1).NodeI, m.Element(k - 1).NodeJ, _
                           m.Element(k - 1).HingeI, m.Element(k - 1).HingeJ)
                Next
                startRow = AppState.TableStartElement
            Case TableKind.ElementLoads
                Me.Text = "Element loads (per unit length, global directions)"
                AddColumns(New String() {"fXi", "fXj", "fYi", "fYj"}, -1, -1)
                For k As Long = 1 To m.NumELEMENTS
                    AddRow(k, m.ElementalLoad(k - 1).fXi, m.ElementalLoad(k - 1).fXj, m.ElementalLoad(k - 1).fYi, m.ElementalLoad(k - 1).fYj)
                Next
                startRow = AppState.TableStartElement
        End Select

        ' A context item sets the node or element to open on; the menu commands open on the first.
        If startRow >= 1 AndAlso startRow <= ValuesGrid.Rows.Count Then
            ValuesGrid.CurrentCell = ValuesGrid.Rows(CInt(startRow) - 1).Cells(0)
        End If
        AppState.TableStartNode = 0
        AppState.TableStartElement = 0

        ' Nodes and elements can be added and deleted here; loads belong to existing ones.
        ValuesGrid.AllowUserToAddRows = (_kind = TableKind.Nodes OrElse _kind = TableKind.Elements)
        DeleteButton.Visible = ValuesGrid.AllowUserToAddRows
        ValuesGrid.TopLeftHeaderCell.Value = If(_kind = TableKind.Nodes OrElse _kind = TableKind.NodalLoads, "Node", "El. No")
    End Sub

    Private Sub AddColumns(ByVal headers() As String, ByVal firstCheckBox As Integer, ByVal lastCheckBox As Integer)
        For c As Integer = 0 To headers.Length - 1
            Dim column As DataGridViewColumn
            If c >= firstCheckBox AndAlso c <= lastCheckBox Then
                column = New DataGridViewCheckBoxColumn()
            Else
                column = New DataGridViewTextBoxColumn()
                ' Cells hold text (also the values AddRow puts in), so an edit is always kept and OK
                ' sees and refuses what is not a number.
                column.ValueType = GetType(String)
            End If
            column.HeaderText = headers(c)
            column.SortMode = DataGridViewColumnSortMode.NotSortable
            column.Width = 70
            ValuesGrid.Columns.Add(column)
        Next
    End Sub

    Private Sub AddRow(ByVal k As Long, ByVal ParamArray values() As Object)
        For i As Integer = 0 To values.Length - 1
            If Not TypeOf values(i) Is Boolean Then values(i) = Convert.ToString(values(i))
        Next
        Dim row As DataGridViewRow = ValuesGrid.Rows(ValuesGrid.Rows.Add(values))
        row.Tag = k
        row.HeaderCell.Value = CStr(k)
    End Sub

    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        If ValuesGrid.CurrentRow IsNot Nothing AndAlso Not ValuesGrid.CurrentRow.IsNewRow Then
            ValuesGrid.Rows.Remove(ValuesGrid.CurrentRow)
        End If
    End Sub

    ''' <summary>
    ''' Every row's values (check boxes as 1 or 0), or Nothing after showing why a cell is refused:
    ''' empty (without a NullValue) or not a number, or for elements no existing material, section or node.
    ''' </summary>
    Private Function ReadTable() As List(Of Double())
        Dim m As ModelAndAnalysis.ModelStructure = ModelAndAnalysis.Model
        Dim table As New List(Of Double())
        For Each row As DataGridViewRow In ValuesGrid.Rows
            If row.IsNewRow Then Continue For
            Dim values(ValuesGrid.ColumnCount - 1) As Double
            For c As Integer = 0 To ValuesGrid.ColumnCount - 1
                If TypeOf row.Cells(c) Is DataGridViewCheckBoxCell Then
                    values(c) = If(CBool(If(row.Cells(c).Value, False)), 1, 0)
                    Continue For
                End If
                Dim value As Object = row.Cells(c).Value
                If value Is Nothing OrElse IsDBNull(value) Then value = ValuesGrid.Columns(c).DefaultCellStyle.NullValue
                Dim valid As Boolean = Double.TryParse(Convert.ToString(value), values(c))
                If valid AndAlso _kind = TableKind.Elements Then
                    Dim last As Long = New Long() {m.NumMATERIALS, m.NumSECTIONS, m.GetNodeCount(), m.GetNodeCount()}(c)
                    valid = values(c) = Math.Floor(values(c)) AndAlso values(c) >= 1 AndAlso values(c) <= last
                End If
                If Not valid Then
                    ValuesGrid.CurrentCell = row.Cells(c)
                    StatusNotifier.ShowNotification(StatusLabel, "Row " & CStr(row.Index + 1) & ", " & ValuesGrid.Columns(c).HeaderText & ": the value is missing or not valid.", StatusNotifier.NotificationKind.Warning, 4)
                    Return Nothing
                End If
            Next
            table.Add(values)
        Next
        Return table
    End Function

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        ValuesGrid.EndEdit()
        Dim table As List(Of Double()) = ReadTable()
        If table Is Nothing Then Exit Sub

        Dim m As ModelAndAnalysis.ModelStructure = ModelAndAnalysis.Model
        Dim before As ModelAndAnalysis.ModelStructure = ModelAndAnalysis.DeepCopy(Of ModelAndAnalysis.ModelStructure)(m)
        Dim kept As New List(Of Long)
        For r As Integer = 0 To table.Count - 1
            Dim v() As Double = table(r)
            ' New rows have no number yet.
            Dim k As Long = CLng(If(ValuesGrid.Rows(r).Tag, 0L))
            kept.Add(k)
            Select Case _kind
                Case TableKind.Nodes
                    If k = 0 Then
                        m.AddNode(v(0), v(1))
                        k = m.GetNodeCount()
                    Else
                        m.Node(k - 1).X = v(0)
                        m.Node(k - 1).Y = v(1)
                    End If
                    m.Constraint(k - 1).DXCon = v(2) <> 0
                    m.Constraint(k - 1).DYCon = v(3) <> 0
                    m.Constraint(k - 1).RZCon = v(4) <> 0
                    m.Spring(k - 1).DXStif = v(5)
                    m.Spring(k - 1).DYStif = v(6)
                    m.Spring(k - 1).RZStif = v(7)
                Case TableKind.Elements
                    If k = 0 Then
                        m.AddElement(CLng(v(0)), CLng(v(1)), CLng(v(2)), CLng(v(3)), v(4) <> 0, v(5) <> 0)
                    Else
                        m.Element(k - 1).Material = CLng(v(0))
                        m.Element(k - 1).Section = CLng(v(1))
                        m.Element(k - 1).NodeI = CLng(v(2))
                        m.Element(k - 1).NodeJ = CLng(v(3))
                        m.Element(k - 1).HingeI = v(4) <> 0
                        m.Element(k - 1).HingeJ = v(5) <> 0
                    End If
                Case TableKind.NodalLoads
                    If v(0) = 0 AndAlso v(1) = 0 AndAlso v(2) = 0 Then
                        m.ClearNodalLoad(k)
                    Else
                        m.SetNodalLoad(k, v(0), v(1), v(2))
                    End If
                Case TableKind.ElementLoads
                    If v(0) = 0 AndAlso v(1) = 0 AndAlso v(2) = 0 AndAlso v(3) = 0 Then
                        m.ClearElementalLoad(k)
                    Else
                        m.SetElementalLoad(CInt(k), v(0), v(1), v(2), v(3))
                    End If
            End Select
        Next

        ' Deleted rows last, from the highest number down, so the lower numbers stay valid.
        If _kind = TableKind.Nodes Then
            For k As Long = before.GetNodeCount() To 1 Step -1
                If Not kept.Contains(k) Then m.RemoveNode(k, True)
            Next
        ElseIf _kind = TableKind.Elements Then
            For k As Long = before.NumELEMENTS To 1 Step -1
                If Not kept.Contains(k) Then m.RemoveElement(k)
            Next
        End If

        If m <> before Then StatusNotifier.UpdateDrawing()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
