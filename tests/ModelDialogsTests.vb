Imports ZalroVio.ModelAndAnalysis

''' <summary>
''' The model dialogs as the main window opens them: the accessor's form, shown modally.
''' </summary>
Public Class ModelDialogsTests

    ''' <summary>Two nodes and one element using material 1 and section 1.</summary>
    Private Shared Sub OneElementModel()
        ' Material, section and both nodes are added before the element, so its numbers 1, 1, 1
        ' and 2 point at existing entries, as the Elements table's OK check demands.
        Model = New ModelStructure()
        Model.AddMaterial("S", 7850, 210000000000.0)
        Model.AddSection("P", 0.01, 0.0001)
        Model.AddNode(0, 0)
        Model.AddNode(4, 0)
        Model.AddElement(1, 1, 1, 2, False, False)
    End Sub

    ''' <summary>
    ''' Shows the form modally (or through open, the main window's opener), runs check once it is
    ''' shown, then closes it if still open.
    ''' </summary>
    Private Shared Sub WithDialog(form As Form, check As Action, Optional open As Action = Nothing)
        ' The check runs inside the dialog's message loop, where a failed assertion would not
        ' reach the test, so the exception is kept here and rethrown once the dialog has returned.
        Dim failure As Exception = Nothing
        ' BeginInvoke delays the check until the Shown handler has returned and the modal loop is
        ' pumping messages.
        AddHandler form.Shown, Sub() form.BeginInvoke(Sub()
                                                          Try
                                                              check()
                                                          Catch ex As Exception
                                                              failure = ex
                                                          End Try
                                                          ' The check may already have closed the form, or OK
                                                          ' may have. Otherwise this close is what lets
                                                          ' ShowDialog return.
                                                          If form.Visible Then form.Close()
                                                      End Sub)
        If open Is Nothing Then form.ShowDialog() Else open()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    <Fact>
    Public Sub NodesDialogAddsNodesWithSupportAndSpring()
        ' The history is reset to a single copy at index 0, so one recorded change should leave
        ' the index at 1.
        Model = New ModelStructure()
        AppState.Models = New ModelStructure() {DeepCopy(Of ModelStructure)(Model)}
        AppState.HistoryIndex = 0
        Dim form As frmModelTable = New frmModelTable(frmModelTable.TableKind.Nodes)
        WithDialog(form, Sub()
                             ' Rows hold text and Booleans, as AddRow puts them in. They have no
                             ' Tag, so OK treats both as new nodes and adds them.
                             form.ValuesGrid.Rows.Add("0", "0", True, True, True, "0", "0", "0")
                             form.ValuesGrid.Rows.Add("4", "0", False, True, False, "0", "0", "250")
                             form.OkButton.PerformClick()
                         End Sub)
        Assert.Equal(2, Model.GetNodeCount())
        Assert.Equal(4.0, Model.Node(1).X)
        Assert.True(Model.Constraint(0).RZCon)
        Assert.False(Model.Constraint(1).DXCon)
        Assert.Equal(250.0, Model.Spring(1).RZStif)
        Assert.Equal(1, AppState.HistoryIndex)
    End Sub

    <Fact>
    Public Sub MaterialInUseIsNotRemoved()
        OneElementModel()
        ' My.Forms hands out the default instance. Disposing it afterwards makes the next use get
        ' a fresh one.
        Dim form As frmMaterialsSections = ZalroVio.My.Forms.frmMaterialsSections
        WithDialog(form, Sub()
                             form.MaterialsList.SelectedIndex = 0
                             form.RemoveMaterialButton.PerformClick()
                             ' Element 1 uses material 1, so the removal is refused and the status
                             ' label reports it.
                             Assert.True(form.StatusLabel.Visible)
                         End Sub)
        form.Dispose()
        Assert.Equal(1L, Model.NumMATERIALS)
        Assert.Equal(1L, Model.NumELEMENTS)
    End Sub

    <Fact>
    Public Sub MaterialEditedInReactionsViewRedrawsTheModel()
        Dim main As frmMain = ZalroVio.My.Forms.frmMain
        Model.ClearModel()
        main.MenuItem02.PerformClick()
        OneElementModel()
        ' A pin, a roller and a downward load give an analysable model for the reactions view
        ' selected below.
        Model.Constraint(0) = New ModelStructure.ConstraintStructure With {.DXCon = True, .DYCon = True}
        Model.Constraint(1) = New ModelStructure.ConstraintStructure With {.DYCon = True}
        Model.SetElementalLoad(1, 0, 0, -1000, -1000)
        StatusNotifier.UpdateDrawing()
        main.ToolButton20.PerformClick()
        main.ToolButton21.PerformClick()
        Assert.Equal(AppState.ExportOptions.Reactions, AppState.ExportSettings)

        Dim form As frmMaterialsSections = ZalroVio.My.Forms.frmMaterialsSections
        Try
            WithDialog(form, Sub()
                                 form.MaterialsList.SelectedIndex = 0
                                 form.txtE.Text = "200000000000"
                                 form.ModifyMaterialButton.PerformClick()
                                 ' The check closes the form itself, so WithDialog's own close is
                                 ' skipped.
                                 form.Close()
                             End Sub, Sub() main.ToolButton09.PerformClick())
        Finally
            form.Dispose()
        End Try
        Assert.Equal(200000000000.0, Model.Material(0).E)
        ' Changing the material changed the model, and the view is expected to fall back to the
        ' whole model.
        Assert.Equal(AppState.ExportOptions.WholeModel, AppState.ExportSettings)
        Model.ClearModel()
    End Sub

    ''' <summary>
    ''' Node J has no NullValue, so "" is refused as missing. "3" is refused because only 2 nodes
    ''' exist.
    ''' </summary>
    <Theory>
    <InlineData("")>
    <InlineData("3")>
    Public Sub ElementsDialogRefusesEmptyOrMissingNode(nodeJ As String)
        OneElementModel()
        Dim form As frmModelTable = New frmModelTable(frmModelTable.TableKind.Elements)
        WithDialog(form, Sub()
                             ' The hinge is ticked first, so the final HingeI assertion proves
                             ' that OK wrote nothing once a cell was refused.
                             form.ValuesGrid.Rows(0).Cells(4).Value = True
                             form.ValuesGrid.CurrentCell = form.ValuesGrid.Rows(0).Cells(3)
                             ' Typing through the editing control leaves the edit open. OK's
                             ' EndEdit commits it before ReadTable reads it.
                             form.ValuesGrid.BeginEdit(True)
                             form.ValuesGrid.EditingControl.Text = nodeJ
                             form.OkButton.PerformClick()
                             Assert.True(form.Visible)
                             Assert.True(form.StatusLabel.Visible)
                         End Sub)
        Assert.Equal(2L, Model.Element(0).NodeJ)
        Assert.False(Model.Element(0).HingeI)
    End Sub

End Class
