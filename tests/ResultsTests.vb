Imports ZalroVio.ModelAndAnalysis
Imports ZalroVio.My

''' <summary>
''' The results window as the main window opens it (the default instance, shown modally) on an
''' analysed model of three nodes: a beam fixed at node 1, on a roller at node 3, loaded at node 2.
''' </summary>
Public Class ResultsTests

    ''' <summary>
    ''' Two 2 m elements lie along X, with node 1 fixed in all three directions, node 3 held only in
    ''' Y, and a load of 10000 downward at node 2. RunAnalysis fills the RESULTS matrices that the
    ''' window reads, so it has to run before the form opens.
    ''' </summary>
    Private Shared Sub AnalyseModel()
        Model = New ModelStructure()
        Model.AddMaterial("S", 7850, 210000000000.0)
        Model.AddSection("P", 0.01, 0.0001)
        Model.AddNode(0, 0)
        Model.AddNode(2, 0)
        Model.AddNode(4, 0)
        Model.AddElement(1, 1, 1, 2, False, False)
        Model.AddElement(1, 1, 2, 3, False, False)
        Model.Constraint(0).DXCon = True
        Model.Constraint(0).DYCon = True
        Model.Constraint(0).RZCon = True
        Model.Constraint(2).DYCon = True
        Model.SetNodalLoad(2, 0, -10000, 0)
        Model.RunAnalysis()
    End Sub

    ''' <summary>Opens the window modally, runs check once it is shown, then closes it.</summary>
    Private Shared Sub WithResultsWindow(check As Action(Of FrmResults))
        AnalyseModel()
        Dim form As FrmResults = MyProject.Forms.FrmResults
        Dim failure As Exception = Nothing
        ' BeginInvoke queues check to run after Shown returns, inside the modal loop. The
        ' exception is caught because one thrown there would not reach the test.
        AddHandler form.Shown, Sub() form.BeginInvoke(Sub()
                                                          Try
                                                              check(form)
                                                          Catch ex As Exception
                                                              failure = ex
                                                          End Try
                                                          ' Cancel is clicked even after a failure, so
                                                          ' ShowDialog returns and the stored exception is
                                                          ' rethrown with the original as its inner exception.
                                                          form.BtnCancel.PerformClick()
                                                      End Sub)
        form.ShowDialog()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    <Fact>
    Public Sub TablesShowTheAnalysisResults()
        WithResultsWindow(
            Sub(form)
                ' Expected texts are built with NumberFormatter and the current decimal setting,
                ' so the assertions hold whatever that setting is.
                Dim decimals As Integer = CInt(MySettings.Default.Decimals_Displacement)
                ' There is one row per node, and column 1 of row n matches
                ' RESULTSNodesDisplacementsMAT(n, 1).
                Assert.Equal(3, form.DgvMaterial.Rows.Count)
                For n As Integer = 0 To 2
                    Assert.Equal(NumberFormatter.FormatValue(Model.RESULTSNodesDisplacementsMAT(n, 1), decimals), form.DgvMaterial(1, n).Value)
                Next
                ' Four rows cover the two elements, and cell (3, 3) matches the second element's
                ' force at index 5, formatted with the moment decimals.
                Assert.Equal(4, form.DgvSectionPropsActive.Rows.Count)
                Assert.Equal(NumberFormatter.FormatValue(Model.RESULTSElementLocalForcesMAT(1, 5), CInt(MySettings.Default.Decimals_Moment)), form.DgvSectionPropsActive(3, 3).Value)
                ' The two supported nodes give two reaction rows, and row 1 belongs to node 3
                ' (matrix index 2).
                Assert.Equal(2, form.DgvResultsSupports.Rows.Count)
                Assert.Equal(NumberFormatter.FormatValue(Model.RESULTSConstraintSpringReactionsMAT(2, 1), CInt(MySettings.Default.Decimals_Force)), form.DgvResultsSupports(1, 1).Value)
                Assert.Equal(2, form.DgvInternalForcesGlobal.Rows.Count)
                Assert.Equal(5, form.DgvNodalDisp.Rows.Count)
                ' This value is compared as a number to six decimal places, not as text.
                Assert.Equal(0, CDbl(form.DgvNodalDisp(1, 4).Value), 6)
            End Sub)
    End Sub

    <Fact>
    Public Sub DecimalsBoxRewritesTheTable()
        ' The numeric box writes to the shared settings that later tests read, so the original
        ' value is restored in Finally.
        Dim saved As Decimal = MySettings.Default.Decimals_Displacement
        Try
            WithResultsWindow(
                Sub(form)
                    form.NumDecimalsDisplacement.Value = 7
                    Assert.Equal(7D, MySettings.Default.Decimals_Displacement)
                    Assert.Equal(NumberFormatter.FormatValue(Model.RESULTSNodesDisplacementsMAT(1, 1), 7), form.DgvMaterial(1, 1).Value)
                End Sub)
        Finally
            MySettings.Default.Decimals_Displacement = saved
        End Try
    End Sub

    <Fact>
    Public Sub ReportIsSavedAsRichText()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "results-report-test.rtf")
        ' The file is deleted first so that the final check can pass only on a file written by
        ' this run.
        IO.File.Delete(path)
        WithResultsWindow(
            Sub(form)
                Assert.Contains(NumberFormatter.FormatValue(Model.RESULTSNodesDisplacementsMAT(1, 1), CInt(MySettings.Default.Decimals_Displacement)), form.RtbResults.Text)
                ' The timer starts before the click because the save dialog is modal and blocks
                ' PerformClick. Its tick types the path into the topmost form's active control and
                ' presses that form's accept button.
                Dim fileDialog As New Timer With {.Interval = 300}
                AddHandler fileDialog.Tick, Sub()
                                                fileDialog.Stop()
                                                Dim dialog As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                                dialog.ActiveControl.Text = path
                                                CType(dialog.AcceptButton, Button).PerformClick()
                                            End Sub
                fileDialog.Start()
                form.TabControlMain.SelectedTab = form.TabPageResultsDiagrams
                form.BtnPlotResults.PerformClick()
            End Sub)
        Assert.StartsWith("{\rtf", IO.File.ReadAllText(path))
    End Sub

    <Fact>
    Public Sub CopyItemCopiesTheSelection()
        WithResultsWindow(
            Sub(form)
                ' Clearing first ensures that the text found afterwards came from the copy item.
                Clipboard.Clear()
                form.DgvMaterial.Focus()
                form.DgvMaterial.SelectAll()
                form.CMS_ProjectCopyToClipBoard.PerformClick()
                Assert.Contains(CStr(form.DgvMaterial(1, 1).Value), Clipboard.GetText())
            End Sub)
    End Sub

End Class
