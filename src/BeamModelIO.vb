' Reads and writes a structural beam model as a line-based text file, tracks whether the model has
' changed since it was last loaded or saved, and checks online for a newer program version.
' ImportModelFile detects one of two file layouts from a six-line header and fills the given model
' and view settings. ExportModelFile writes ModelAndAnalysis.Model and AppState.View in the same
' section order that the layout-2 reader expects. After a successful load or save, both set
' AppState.FilePath and call RefreshModelCache, whose snapshot is what HasUnsavedChanges compares
' against. DownloadProductInfo, FetchLatestVersion, ParseVersion and IsVersionNewer fetch text
' over HTTP and compare four-part versions.
Imports ZalroVio.ModelAndAnalysis
Imports System.IO
Imports System.Net

#Region "Calculation Data"
Module BeamModelIO
#Region "Input File Operation"
    ''' <summary>
    ''' Loads a file into InputModel and InputCalculationSetting and returns True on success. It
    ''' returns False when the dialog is cancelled, when the header is unknown, or when any
    ''' exception occurs; each failure after the dialog also shows a message box and a status
    ''' notification. RefreshModelCache snapshots ModelAndAnalysis.Model and AppState.View, not the
    ''' arguments, so the unsaved-changes snapshot matches the file only when the caller passes
    ''' those same objects.
    ''' </summary>
    Public Function ImportModelFile(ByVal InputModel As ModelStructure, ByRef InputCalculationSetting As AppState.ViewState, ByVal PrintOutput As Boolean, ByVal file As String) As Boolean
        Dim key As String
        Dim Temp() As String

        ' An empty path opens a dialog. Cancelling it, or confirming with no name, returns False
        ' before the model is touched.
        If file = String.Empty Then
            ' The extension, filter and title come from the same ProjectVersionHistory entries
            ' that the save dialog in ExportModelFile uses, so both dialogs offer the same file
            ' type.
            Dim ofdl As New OpenFileDialog
            ofdl.DefaultExt = ProjectVersionHistory(2)
            ofdl.Filter = ProjectVersionHistory(0)
            ofdl.Title = ProjectVersionHistory(6)
            If ofdl.ShowDialog = DialogResult.OK Then
                If ofdl.FileName.Length > 0 Then
                    file = ofdl.FileName
                Else : Return False
                End If
            Else : Return False
            End If
        End If
        Try

            ' The Using block closes the reader on every exit, including the early Return False
            ' paths and exceptions.
            Using txtStream As New StreamReader(file)

                Dim SMB As Long
                Dim SMBs(5) As String
                ' The first six lines are always consumed as the header, whichever layout follows,
                ' so the body reading starts on line seven.
                For SMB = 1 To 6
                    key = txtStream.ReadLine
                    SMBs(SMB - 1) = key
                Next

                Dim VerXuc As String
                If SMBs(0) = ProjectVersionHistory(4) AndAlso SMBs(1) = ProjectVersionHistory(12) AndAlso SMBs(2) = ProjectVersionHistory(4) AndAlso SMBs(3) = ProjectVersionHistory(13) AndAlso SMBs(4) = ProjectVersionHistory(4) Then
                    VerXuc = 1
                ElseIf SMBs(0) = ProjectVersionHistory(9) & My.Application.Info.CompanyName.ToString.ToUpper AndAlso SMBs(2) = My.Application.Info.ProductName.ToString Then
                    Dim Work_String As String() = Utilities.SplitNonEmpty(SMBs(4))
                    VerXuc = Work_String(0)
                    Dim SaveVersion As String = Work_String(1)
                Else
                    ' An unrecognised header is refused before InputModel.Analyzed or any model
                    ' array is changed, so the model keeps its previous contents.
                    MsgBox(ProjectVersionHistory(66), MsgBoxStyle.Critical, Nothing)
                    Call StatusNotifier.ShowNotification(My.Forms.frmMain.StatusLabel, ProjectVersionHistory(66), StatusNotifier.NotificationKind.Error, 4)
                    Return False
                End If

                ' The file is read into InputModel, so results of the model it held are stale.
                InputModel.Analyzed = False
                ' VerXuc is a string compared against numbers. A value that matches neither case
                ' is refused like an unknown header.
                Select Case VerXuc
                    ' Layout 1 holds one value per line. Bare ReadLine calls skip the separator
                    ' lines around each record. This layout carries no accelerations, so both are
                    ' set to zero.
                    Case 1
                        InputModel.AccelerationX = 0.0
                        InputModel.AccelerationY = 0.0
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        ' A single count sizes both Material and Section, and record m fills
                        ' Material(m) and Section(m) together. For example, a count of 3 gives
                        ' indices 0 to 2 in both arrays. A count of 0 gives empty arrays and the
                        ' loop does not run.
                        InputModel.NumMATERIALS = Val(key)
                        ReDim InputModel.Material(InputModel.NumMATERIALS - 1)
                        InputModel.NumSECTIONS = Val(key)
                        ReDim InputModel.Section(InputModel.NumSECTIONS - 1)

                        key = txtStream.ReadLine
                        Dim m As Long
                        For m = 0 To InputModel.NumMATERIALS - 1

                            key = txtStream.ReadLine
                            key = txtStream.ReadLine.Trim
                            InputModel.Material(m).E = Val(key)
                            InputModel.Material(m).Density = 0.0
                            InputModel.Material(m).Name = String.Empty


                            key = txtStream.ReadLine.Trim
                            InputModel.Section(m).Area = Val(key)
                            key = txtStream.ReadLine.Trim
                            InputModel.Section(m).I = Val(key)
                            InputModel.Section(m).Name = String.Empty

                            key = txtStream.ReadLine
                        Next
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        ' The node count sizes all four per-node arrays, so Node, Constraint,
                        ' Spring and NodalLoad share index n. Spring entries keep their ReDim
                        ' defaults unless the spring block further down sets them.
                        InputModel.SetNodeCount(Val(key))
                        ReDim InputModel.Node(InputModel.GetNodeCount() - 1)
                        ReDim InputModel.Constraint(InputModel.GetNodeCount() - 1)
                        ReDim InputModel.Spring(InputModel.GetNodeCount() - 1)
                        ReDim InputModel.NodalLoad(InputModel.GetNodeCount() - 1)
                        key = txtStream.ReadLine
                        Dim n As Long
                        For n = 0 To InputModel.GetNodeCount() - 1
                            ' Each node record is ten lines: a skipped header, X, Y, three
                            ' constraint flags, FX, FY, MZ and a trailer. A flag goes through Val,
                            ' then CByte, then NumberFormatter.ToFlag. A value outside 0 to 255
                            ' makes CByte throw, which ends the load through the Catch block.
                            key = txtStream.ReadLine
                            key = txtStream.ReadLine.Trim
                            InputModel.Node(n).X = Val(key)
                            key = txtStream.ReadLine.Trim
                            InputModel.Node(n).Y = Val(key)

                            key = txtStream.ReadLine.Trim
                            InputModel.Constraint(n).DXCon = NumberFormatter.ToFlag(CByte(Val(key)))
                            key = txtStream.ReadLine.Trim
                            InputModel.Constraint(n).DYCon = NumberFormatter.ToFlag(CByte(Val(key)))
                            key = txtStream.ReadLine.Trim
                            InputModel.Constraint(n).RZCon = NumberFormatter.ToFlag(CByte(Val(key)))

                            key = txtStream.ReadLine.Trim
                            InputModel.NodalLoad(n).FX = Val(key)
                            key = txtStream.ReadLine.Trim
                            InputModel.NodalLoad(n).FY = Val(key)
                            key = txtStream.ReadLine.Trim
                            InputModel.NodalLoad(n).MZ = Val(key)

                            key = txtStream.ReadLine.Trim
                        Next
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        ' The element count sizes Element and ElementalLoad together, so both are
                        ' indexed by the same l.
                        InputModel.NumELEMENTS = Val(key)
                        ReDim InputModel.Element(InputModel.NumELEMENTS - 1)
                        ReDim InputModel.ElementalLoad(InputModel.NumELEMENTS - 1)

                        key = txtStream.ReadLine
                        Dim l As Long
                        For l = 0 To InputModel.NumELEMENTS - 1
                            key = txtStream.ReadLine
                            key = txtStream.ReadLine.Trim
                            InputModel.Element(l).NodeI = Val(key)
                            key = txtStream.ReadLine.Trim
                            InputModel.Element(l).NodeJ = Val(key)
                            key = txtStream.ReadLine.Trim
                            ' One line sets both the material and the section index, which matches
                            ' the single shared count used for Material and Section above.
                            InputModel.Element(l).Material = Val(key)
                            InputModel.Element(l).Section = Val(key)

                            key = txtStream.ReadLine.Trim
                            InputModel.Element(l).HingeI = NumberFormatter.ToFlag(CByte(Val(key)))
                            key = txtStream.ReadLine.Trim
                            InputModel.Element(l).HingeJ = NumberFormatter.ToFlag(CByte(Val(key)))

                            ' Each direction has a single value, and it is copied to both the i
                            ' and j ends, so every element load from this layout is uniform along
                            ' the element.
                            key = txtStream.ReadLine.Trim
                            InputModel.ElementalLoad(l).fXi = Val(key)
                            InputModel.ElementalLoad(l).fXj = Val(key)
                            key = txtStream.ReadLine.Trim
                            InputModel.ElementalLoad(l).fYi = Val(key)
                            InputModel.ElementalLoad(l).fYj = Val(key)


                            key = txtStream.ReadLine.Trim
                        Next
                        key = txtStream.ReadLine

                        Dim o As Integer
                        ' Thirty-eight lines are skipped unread. After that, a line equal to
                        ' ProjectVersionHistory(35) at any of the four checked positions ends the
                        ' body early. In that case no spring data is read and Spring keeps its
                        ' ReDim defaults.
                        For o = 1 To 38
                            key = txtStream.ReadLine
                        Next

                        key = txtStream.ReadLine
                        If key = ProjectVersionHistory(35) Then GoTo FitView

                        Dim p As Integer
                        For p = 1 To 3
                            key = txtStream.ReadLine
                        Next

                        key = txtStream.ReadLine
                        If key = ProjectVersionHistory(35) Then GoTo FitView
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        If key = ProjectVersionHistory(35) Then GoTo FitView
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        If key = ProjectVersionHistory(35) Then GoTo FitView
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        ' The spring count is followed by four lines per spring: a 1-based node
                        ' number, then three stiffnesses. For example, node 3 writes Spring(2). A
                        ' node number of 0 or above the node count throws IndexOutOfRange, which
                        ' ends the load through the Catch block.
                        Dim SpringSupportNodeNumber As Long = Val(key)

                        Dim q As Integer
                        For q = 1 To SpringSupportNodeNumber
                            key = txtStream.ReadLine
                            Dim Temp_int As Long
                            Temp_int = Val(key)
                            key = txtStream.ReadLine
                            InputModel.Spring(Temp_int - 1).DXStif = Val(key)
                            key = txtStream.ReadLine
                            InputModel.Spring(Temp_int - 1).DYStif = Val(key)
                            key = txtStream.ReadLine
                            InputModel.Spring(Temp_int - 1).RZStif = Val(key)
                        Next
FitView:
                        ' Both the early-marker jumps and the normal end of the spring loop reach
                        ' this point. Only layout 1 resets AppState.ExportSettings and calls
                        ' AnimateTransition on the main picture box; layout 2 restores view values
                        ' from the file instead.
                        AppState.ExportSettings = AppState.ExportOptions.None
                        ModelRenderer.AnimateTransition(My.Forms.frmMain.ModelPictureBox, AppState.View, False, True, AppState.ExportSettings)

                    ' Layout 2 is organised in sections. Before each count, two lines are read and
                    ' discarded, matching the blank line and the label that ExportModelFile
                    ' writes. The one exception is the acceleration block, which is a single label
                    ' line followed by the X and Y values.
                    Case 2

                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        InputModel.AccelerationX = Val(key)
                        key = txtStream.ReadLine
                        InputModel.AccelerationY = Val(key)
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        ' Material names come first, one per line, trimmed and cut to 20
                        ' characters; a 26-character name keeps its first 20. The data rows follow
                        ' in the same order.
                        InputModel.NumMATERIALS = Val(key)
                        ReDim InputModel.Material(InputModel.NumMATERIALS - 1)
                        Dim m As Long
                        For m = 0 To InputModel.NumMATERIALS - 1
                            key = txtStream.ReadLine.Trim
                            If key.Length > 20 Then
                                InputModel.Material(m).Name = key.Substring(0, 20)
                            Else
                                InputModel.Material(m).Name = key
                            End If
                        Next
                        For m = 0 To InputModel.NumMATERIALS - 1
                            key = txtStream.ReadLine
                            ' In each row, token 0 (the written index) is ignored. The array slot
                            ' comes from the row's position, and tokens 1 and 2 give Density and
                            ' E. A row with fewer than three tokens throws, which ends the load.
                            Temp = Utilities.SplitTokens(key)
                            InputModel.Material(m).Density = Val(Temp(1))
                            InputModel.Material(m).E = Val(Temp(2))
                        Next
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        InputModel.NumSECTIONS = Val(key)
                        ReDim InputModel.Section(InputModel.NumSECTIONS - 1)
                        Dim m4 As Long
                        ' Sections use the same two-pass form as materials: truncated names first,
                        ' then rows whose tokens 1 and 2 give Area and I.
                        For m4 = 0 To InputModel.NumSECTIONS - 1
                            key = txtStream.ReadLine.Trim
                            If key.Length > 20 Then
                                InputModel.Section(m4).Name = key.Substring(0, 20)
                            Else
                                InputModel.Section(m4).Name = key
                            End If
                        Next
                        For m4 = 0 To InputModel.NumSECTIONS - 1
                            key = txtStream.ReadLine
                            Temp = Utilities.SplitTokens(key)
                            InputModel.Section(m4).Area = Val(Temp(1))
                            InputModel.Section(m4).I = Val(Temp(2))
                        Next
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        ' Only Node is resized here. Constraint, Spring and NodalLoad are each
                        ' resized to the node count in their own sections, so the node section
                        ' must come before them.
                        InputModel.SetNodeCount(Val(key))
                        ReDim InputModel.Node(InputModel.GetNodeCount() - 1)

                        Dim s As Long
                        For s = 0 To InputModel.GetNodeCount() - 1
                            key = txtStream.ReadLine
                            Temp = Utilities.SplitTokens(key)
                            InputModel.Node(s).X = Val(Temp(1))
                            InputModel.Node(s).Y = Val(Temp(2))
                        Next
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        ' Only restrained nodes are listed, and every other node keeps the default
                        ' constraint from the ReDim. Token 0 is a 1-based node number. For
                        ' example, the row "4 1 1 0" sets the three flags of Constraint(3) from 1,
                        ' 1 and 0.
                        Dim ConstraintNumber As Long = Val(key)
                        ReDim InputModel.Constraint(InputModel.GetNodeCount() - 1)

                        Dim NodeNumber As Long
                        Dim s1 As Long
                        For s1 = 1 To ConstraintNumber
                            key = txtStream.ReadLine
                            Temp = Utilities.SplitTokens(key)
                            NodeNumber = Val(Temp(0))
                            InputModel.Constraint(NodeNumber - 1).DXCon = NumberFormatter.ToFlag(CByte(Val(Temp(1))))
                            InputModel.Constraint(NodeNumber - 1).DYCon = NumberFormatter.ToFlag(CByte(Val(Temp(2))))
                            InputModel.Constraint(NodeNumber - 1).RZCon = NumberFormatter.ToFlag(CByte(Val(Temp(3))))
                        Next
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        ' Springs are sparse in the same way: each row is a 1-based node number
                        ' followed by three stiffnesses, and unlisted nodes keep their ReDim
                        ' defaults.
                        Dim SpringSupportNodeNumber As Long = Val(key)
                        ReDim InputModel.Spring(InputModel.GetNodeCount() - 1)
                        Dim s3 As Long
                        For s3 = 1 To SpringSupportNodeNumber
                            key = txtStream.ReadLine
                            Temp = Utilities.SplitTokens(key)
                            NodeNumber = Val(Temp(0))
                            InputModel.Spring(NodeNumber - 1).DXStif = Val(Temp(1))
                            InputModel.Spring(NodeNumber - 1).DYStif = Val(Temp(2))
                            InputModel.Spring(NodeNumber - 1).RZStif = Val(Temp(3))
                        Next
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        InputModel.NumELEMENTS = Val(key)
                        ReDim InputModel.Element(InputModel.NumELEMENTS - 1)
                        Dim s4 As Long
                        ' Every element has a row. The slot comes from the row order (s4 - 1), not
                        ' from token 0. Tokens 1 to 6 give material, section, the two node
                        ' references and the two hinge flags.
                        For s4 = 1 To InputModel.NumELEMENTS
                            key = txtStream.ReadLine
                            Temp = Utilities.SplitTokens(key)
                            InputModel.Element(s4 - 1).Material = Val(Temp(1))
                            InputModel.Element(s4 - 1).Section = Val(Temp(2))
                            InputModel.Element(s4 - 1).NodeI = Val(Temp(3))
                            InputModel.Element(s4 - 1).NodeJ = Val(Temp(4))
                            InputModel.Element(s4 - 1).HingeI = NumberFormatter.ToFlag(CByte(Val(Temp(5))))
                            InputModel.Element(s4 - 1).HingeJ = NumberFormatter.ToFlag(CByte(Val(Temp(6))))
                        Next
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        ' Nodal loads are sparse rows keyed by a 1-based node number in token 0.
                        ' Unlisted nodes keep zero-initialised loads from the ReDim.
                        Dim NodalLoadNumber As Long = Val(key)
                        ReDim InputModel.NodalLoad(InputModel.GetNodeCount() - 1)
                        Dim s5 As Long
                        For s5 = 1 To NodalLoadNumber
                            key = txtStream.ReadLine
                            Temp = Utilities.SplitTokens(key)
                            NodeNumber = Val(Temp(0))
                            InputModel.NodalLoad(NodeNumber - 1).FX = Val(Temp(1))
                            InputModel.NodalLoad(NodeNumber - 1).FY = Val(Temp(2))
                            InputModel.NodalLoad(NodeNumber - 1).MZ = Val(Temp(3))
                        Next
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        ' Element loads are keyed by a 1-based element number. The array is sized
                        ' from the element count read earlier, so the element section must come
                        ' first. Each row gives separate i and j values in both directions.
                        Dim EleLoadNumber As Long = Val(key)
                        ReDim InputModel.ElementalLoad(InputModel.NumELEMENTS - 1)
                        Dim ElementNumber As Long
                        Dim ELN As Long
                        For ELN = 1 To EleLoadNumber
                            key = txtStream.ReadLine
                            Temp = Utilities.SplitTokens(key)
                            ElementNumber = Val(Temp(0))
                            InputModel.ElementalLoad(ElementNumber - 1).fXi = Val(Temp(1))
                            InputModel.ElementalLoad(ElementNumber - 1).fXj = Val(Temp(2))
                            InputModel.ElementalLoad(ElementNumber - 1).fYi = Val(Temp(3))
                            InputModel.ElementalLoad(ElementNumber - 1).fYj = Val(Temp(4))
                        Next
                        key = txtStream.ReadLine
                        key = txtStream.ReadLine
                        ' After two skipped lines, eight view values follow, one per line. Their
                        ' order matches what ExportModelFile writes and the slots
                        ' RefreshModelCache fills.
                        key = txtStream.ReadLine
                        InputCalculationSetting.Transform.Scale = Val(key)
                        key = txtStream.ReadLine
                        InputCalculationSetting.Transform.OriginX = Val(key)
                        key = txtStream.ReadLine
                        InputCalculationSetting.Transform.OriginY = Val(key)
                        key = txtStream.ReadLine
                        InputCalculationSetting.Results.DeformationScale = Val(key)
                        key = txtStream.ReadLine
                        InputCalculationSetting.Results.AxialScale = Val(key)
                        key = txtStream.ReadLine
                        InputCalculationSetting.Results.ShearScale = Val(key)
                        key = txtStream.ReadLine
                        InputCalculationSetting.Results.MomentScale = Val(key)
                        key = txtStream.ReadLine
                        InputCalculationSetting.Results.SymbolSize = Val(key)
                    ' By this point InputModel.Analyzed has already been cleared, although no
                    ' model arrays have been changed.
                    Case Else
                        MsgBox(ProjectVersionHistory(66), MsgBoxStyle.Critical, Nothing)
                        Call StatusNotifier.ShowNotification(My.Forms.frmMain.StatusLabel, ProjectVersionHistory(66), StatusNotifier.NotificationKind.Error, 4)
                        Return False
                End Select
EOF:
                txtStream.Close()
            End Using
            ' These steps run only after the body was read without an exception. PrintOutput
            ' controls only the success notification; the path and the snapshot are updated either
            ' way.
            AppState.FilePath = file
            If PrintOutput = True Then Call StatusNotifier.ShowNotification(My.Forms.frmMain.StatusLabel, ProjectVersionHistory(63) & Path.GetFileName(AppState.FilePath) & ProjectVersionHistory(29), StatusNotifier.NotificationKind.Success, 4)
            RefreshModelCache()
            ImportModelFile = True
        Catch ex As Exception
            MsgBox(ProjectVersionHistory(78) & ex.Message, MsgBoxStyle.Critical, Nothing)
            Call StatusNotifier.ShowNotification(My.Forms.frmMain.StatusLabel, ProjectVersionHistory(78) & ex.Message, StatusNotifier.NotificationKind.Error, 4)
            ImportModelFile = False
        End Try
    End Function


    ''' <summary>
    ''' Always writes ModelAndAnalysis.Model and AppState.View, never a model passed in. The dialog
    ''' is only shown when the path is empty. It returns True on success and False on a cancelled
    ''' dialog or any exception.
    ''' </summary>
    Public Function ExportModelFile(ByVal file As String) As Boolean
        Dim saveFileDialog As New SaveFileDialog
        saveFileDialog.DefaultExt = ProjectVersionHistory(2)
        saveFileDialog.Filter = ProjectVersionHistory(0)
        saveFileDialog.Title = ProjectVersionHistory(6)

        If file = String.Empty Then
            If saveFileDialog.ShowDialog = DialogResult.OK Then
                If saveFileDialog.FileName.Length > 0 Then
                    file = saveFileDialog.FileName
                Else : Return False
                End If
            Else : Return False
            End If
        End If

        Try


            Using projectFile As New StreamWriter(file)

                ' The first line is built from ProjectVersionHistory(9), the upper-cased company
                ' name, the product name and the application version, which are the pieces the
                ' layout-2 header check at import looks for.
                Dim Version As String = ProjectVersionHistory(9) & My.Application.Info.CompanyName.ToString.ToUpper & ProjectVersionHistory(10) & My.Application.Info.ProductName.ToString & ProjectVersionHistory(64) & My.Application.Info.Version.ToString & ProjectVersionHistory(53)
                projectFile.WriteLine(Version)
                projectFile.WriteLine(ProjectVersionHistory(39))
                projectFile.WriteLine(ModelAndAnalysis.Model.AccelerationX.ToString)
                projectFile.WriteLine(ModelAndAnalysis.Model.AccelerationY.ToString)
                projectFile.WriteLine()
                projectFile.WriteLine(ProjectVersionHistory(41))
                projectFile.WriteLine(CStr(ModelAndAnalysis.Model.NumMATERIALS))

                Dim m As Integer
                ' Names and data rows are written in two separate passes, matching the two-pass
                ' read. Each row is the 1-based index, the separator ProjectVersionHistory(69),
                ' then Material.ToString. For the file to load again, that ToString must put
                ' Density and E in tokens 1 and 2.
                For m = 1 To ModelAndAnalysis.Model.NumMATERIALS
                    projectFile.WriteLine(ModelAndAnalysis.Model.Material(m - 1).Name)
                Next

                For m = 1 To ModelAndAnalysis.Model.NumMATERIALS
                    Version = m & ProjectVersionHistory(69) & ModelAndAnalysis.Model.Material(m - 1).ToString
                    projectFile.WriteLine(Version)
                Next

                projectFile.WriteLine()
                projectFile.WriteLine(ProjectVersionHistory(36))
                projectFile.WriteLine(CStr(ModelAndAnalysis.Model.NumSECTIONS))
                Dim s As Integer
                For s = 1 To ModelAndAnalysis.Model.NumSECTIONS
                    projectFile.WriteLine(ModelAndAnalysis.Model.Section(s - 1).Name)
                Next
                For s = 1 To ModelAndAnalysis.Model.NumSECTIONS
                    Version = s & ProjectVersionHistory(69) & ModelAndAnalysis.Model.Section(s - 1).ToString
                    projectFile.WriteLine(Version)
                Next
                projectFile.WriteLine()
                projectFile.WriteLine(ProjectVersionHistory(42))
                projectFile.WriteLine(CStr(ModelAndAnalysis.Model.GetNodeCount()))

                Dim n As Integer
                For n = 1 To ModelAndAnalysis.Model.GetNodeCount()
                    projectFile.WriteLine(n & ProjectVersionHistory(69) & ModelAndAnalysis.Model.Node(n - 1).X & ProjectVersionHistory(69) & ModelAndAnalysis.Model.Node(n - 1).Y)
                Next

                projectFile.WriteLine()
                projectFile.WriteLine(ProjectVersionHistory(40))
                ' The reader loops exactly this count of times, so CountRestrainedNodes must equal
                ' the number of nodes for which IsNodeRestrained returns True. Both use 1-based
                ' node numbers.
                projectFile.WriteLine(CStr(ModelAndAnalysis.Model.CountRestrainedNodes()))

                For n = 1 To ModelAndAnalysis.Model.GetNodeCount()
                    If ModelAndAnalysis.Model.IsNodeRestrained(n) = True Then projectFile.WriteLine(n & ProjectVersionHistory(69) & ModelAndAnalysis.Model.Constraint(n - 1).ToString)
                Next

                projectFile.WriteLine()
                projectFile.WriteLine(ProjectVersionHistory(52))
                ' The same count-and-filter pairing applies to springs: CountSpringSupportedNodes
                ' must equal the number of nodes passing IsNodeSprung.
                projectFile.WriteLine(CStr(ModelAndAnalysis.Model.CountSpringSupportedNodes()))

                For n = 1 To ModelAndAnalysis.Model.GetNodeCount()
                    If ModelAndAnalysis.Model.IsNodeSprung(n) = True Then projectFile.WriteLine(n & ProjectVersionHistory(69) & ModelAndAnalysis.Model.Spring(n - 1).ToString)
                Next


                projectFile.WriteLine()
                projectFile.WriteLine(ProjectVersionHistory(43))
                projectFile.WriteLine(CStr(ModelAndAnalysis.Model.NumELEMENTS))

                Dim e As Integer
                ' Every element is written, so the count is simply NumELEMENTS and the reader's
                ' row order equals the element order.
                For e = 1 To ModelAndAnalysis.Model.NumELEMENTS
                    projectFile.WriteLine(e & ProjectVersionHistory(69) & ModelAndAnalysis.Model.Element(e - 1).ToString)
                Next

                projectFile.WriteLine()
                projectFile.WriteLine(ProjectVersionHistory(44))
                ' Nodal and element loads are written sparsely. Each count must match its filter,
                ' HasNodalLoad or HasElementalLoad, for the reader to stay aligned with the
                ' following lines.
                projectFile.WriteLine(CStr(ModelAndAnalysis.Model.CountNodalLoadedNodes()))
                For n = 1 To ModelAndAnalysis.Model.GetNodeCount()
                    If ModelAndAnalysis.Model.HasNodalLoad(n) = True Then projectFile.WriteLine(n & ProjectVersionHistory(69) & ModelAndAnalysis.Model.NodalLoad(n - 1).ToString)
                Next


                projectFile.WriteLine()
                projectFile.WriteLine(ProjectVersionHistory(45))
                projectFile.WriteLine(CStr(ModelAndAnalysis.Model.CountLoadedElements()))
                For e = 1 To ModelAndAnalysis.Model.NumELEMENTS
                    If ModelAndAnalysis.Model.HasElementalLoad(e) = True Then projectFile.WriteLine(e & ProjectVersionHistory(69) & ModelAndAnalysis.Model.ElementalLoad(e - 1).ToString)
                Next

                projectFile.WriteLine()
                projectFile.WriteLine(ProjectVersionHistory(37))
                ' The eight view values are written in the order the reader expects them:
                ' transform scale and origin first, then the five result scales and the symbol
                ' size.
                projectFile.WriteLine(CStr(AppState.View.Transform.Scale))
                projectFile.WriteLine(CStr(AppState.View.Transform.OriginX))
                projectFile.WriteLine(CStr(AppState.View.Transform.OriginY))
                projectFile.WriteLine(CStr(AppState.View.Results.DeformationScale))
                projectFile.WriteLine(CStr(AppState.View.Results.AxialScale))
                projectFile.WriteLine(CStr(AppState.View.Results.ShearScale))
                projectFile.WriteLine(CStr(AppState.View.Results.MomentScale))
                projectFile.WriteLine(CStr(AppState.View.Results.SymbolSize))

                ' The writer is closed before the snapshot is taken, so the snapshot and
                ' AppState.FilePath are updated only after every line has been written.
                projectFile.Close()
                Call RefreshModelCache()

                AppState.FilePath = file

                Call StatusNotifier.ShowNotification(My.Forms.frmMain.StatusLabel, ProjectVersionHistory(63) & Path.GetFileName(AppState.FilePath) & ProjectVersionHistory(73), StatusNotifier.NotificationKind.Success, 4)

                ExportModelFile = True
            End Using

        Catch ex As Exception
            ' An exception while opening or writing leaves AppState.FilePath and the snapshot
            ' unchanged. The file itself may be partly written.
            MsgBox(ProjectVersionHistory(82) & ex.Message, MsgBoxStyle.Critical, Nothing)
            Call StatusNotifier.ShowNotification(My.Forms.frmMain.StatusLabel, ProjectVersionHistory(82) & ex.Message, StatusNotifier.NotificationKind.Error, 4)
            ExportModelFile = False
        End Try
    End Function
    ''' <summary>
    ''' DeepCopy gives BaseModel its own copy, so later edits to Model cannot change the snapshot.
    ''' LoadValues slots 0 to 7 hold the eight view values in the order HasUnsavedChanges checks
    ''' them.
    ''' </summary>
    Public Sub RefreshModelCache()
        AppState.BaseModel = ModelAndAnalysis.DeepCopy(Of ModelAndAnalysis.ModelStructure)(ModelAndAnalysis.Model)
        AppState.LoadValues(0) = AppState.View.Transform.Scale
        AppState.LoadValues(1) = AppState.View.Transform.OriginX
        AppState.LoadValues(2) = AppState.View.Transform.OriginY
        AppState.LoadValues(3) = AppState.View.Results.DeformationScale
        AppState.LoadValues(4) = AppState.View.Results.AxialScale
        AppState.LoadValues(5) = AppState.View.Results.ShearScale
        AppState.LoadValues(6) = AppState.View.Results.MomentScale
        AppState.LoadValues(7) = AppState.View.Results.SymbolSize
    End Sub
    ''' <summary>
    ''' Releases the COM wrapper through Marshal.ReleaseComObject and swallows any exception.
    ''' GC.Collect runs in the Finally block, so a full collection is forced whether the release
    ''' succeeds or fails.
    ''' </summary>
    Private Sub ReleaseComObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub


    ''' <summary>
    ''' A model with no nodes, elements, materials or sections counts as having nothing to save,
    ''' whatever the view values are. Otherwise any difference from the snapshot returns True: the
    ''' model compared through ModelStructure's &lt;&gt; operator, or any of the eight view values.
    ''' For example, changing Scale from 1 to 1.5 with the model untouched returns True at the
    ''' LoadValues(0) check.
    ''' </summary>
    Public Function HasUnsavedChanges() As Boolean
        If ModelAndAnalysis.Model.GetNodeCount() = 0 AndAlso ModelAndAnalysis.Model.NumELEMENTS = 0 AndAlso ModelAndAnalysis.Model.NumMATERIALS = 0 AndAlso ModelAndAnalysis.Model.NumSECTIONS = 0 Then
            Return False
        Else
            If ModelAndAnalysis.Model <> AppState.BaseModel Then Return True
            If AppState.LoadValues(0) <> AppState.View.Transform.Scale Then Return True
            If AppState.LoadValues(1) <> AppState.View.Transform.OriginX Then Return True
            If AppState.LoadValues(2) <> AppState.View.Transform.OriginY Then Return True
            If AppState.LoadValues(3) <> AppState.View.Results.DeformationScale Then Return True
            If AppState.LoadValues(4) <> AppState.View.Results.AxialScale Then Return True
            If AppState.LoadValues(5) <> AppState.View.Results.ShearScale Then Return True
            If AppState.LoadValues(6) <> AppState.View.Results.MomentScale Then Return True
            If AppState.LoadValues(7) <> AppState.View.Results.SymbolSize Then Return True
            Return False
        End If
    End Function

    Public Function IsVersionNewer(ByVal OfferedVersion As Version, ByVal InstalledVersion As Version) As Boolean
        Dim InstalledParts As Integer() = {InstalledVersion.Major, InstalledVersion.Minor, InstalledVersion.Build, InstalledVersion.Revision}
        ' The four parts (major, minor, build, revision) are compared in turn; True when the
        ' first argument is the higher version.
        Dim OfferedParts As Integer() = {OfferedVersion.Major, OfferedVersion.Minor, OfferedVersion.Build, OfferedVersion.Revision}
        Dim isNewer As Boolean = False

        If Val(OfferedParts(0)) > Val(InstalledParts(0)) Then
            isNewer = True
        ElseIf Val(OfferedParts(0)) < Val(InstalledParts(0)) Then
            isNewer = False
        ElseIf Val(OfferedParts(1)) > Val(InstalledParts(1)) Then
            isNewer = True
        ElseIf Val(OfferedParts(1)) < Val(InstalledParts(1)) Then
            isNewer = False
        ElseIf Val(OfferedParts(2)) > Val(InstalledParts(2)) Then
            isNewer = True
        ElseIf Val(OfferedParts(2)) < Val(InstalledParts(2)) Then
            isNewer = False
        ElseIf Val(OfferedParts(3)) > Val(InstalledParts(3)) Then
            isNewer = True
        ElseIf Val(OfferedParts(3)) < Val(InstalledParts(3)) Then
            isNewer = False
        Else
            isNewer = False
        End If
        Return isNewer
    End Function
    ''' <summary>
    ''' The URL joins two settings values, each passed through Utilities.DecryptText with the key
    ''' ProjectVersionHistory(72). The whole response body is split on ProjectVersionHistory(59) and
    ''' the pieces are returned. Any failure (URL, network, HTTP status or reading) returns Nothing,
    ''' so callers must check for it.
    ''' </summary>
    Public Function DownloadProductInfo() As String()
        Dim OnlineLink As String = Utilities.DecryptText(My.Settings.App_CompanyRootURL, ProjectVersionHistory(72)) & Utilities.DecryptText(My.Settings.App_ProductInformationURL, ProjectVersionHistory(72))
        Dim TxtDoc As String = String.Empty
        Try
            Dim request As HttpWebRequest = CType(WebRequest.Create(OnlineLink), HttpWebRequest)
            Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)

            Using reader As New StreamReader(response.GetResponseStream())
                TxtDoc = reader.ReadToEnd()
            End Using

            Dim Work_String As String() = Split(TxtDoc, ProjectVersionHistory(59))

            Return Work_String

        Catch
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' The first four non-empty tokens become major, minor, build and revision, with each string
    ''' converted to an integer. For example, tokens 3, 1, 0 and 7 give 3.1.0.7. There is no Try
    ''' here, so fewer than four tokens, or a non-numeric token, throws to the caller.
    ''' </summary>
    Public Function ParseVersion(ByVal InputString As String) As Version
        Dim VersionParts As String() = Utilities.SplitNonEmpty(InputString)
        Return New Version(VersionParts(0), VersionParts(1), VersionParts(2), VersionParts(3))
    End Function
    ''' <summary>
    ''' Unlike DownloadProductInfo, this uses only the product information URL, without the root URL
    ''' in front of it. It returns Nothing on any failure.
    ''' </summary>
    Public Function FetchLatestVersion() As Version
        Dim Work_String(3) As String
        Dim OnlineLink As String = Utilities.DecryptText(My.Settings.App_ProductInformationURL, ProjectVersionHistory(72))
        Dim TxtDoc As String = String.Empty
        Try
            Dim request As HttpWebRequest = CType(WebRequest.Create(OnlineLink), HttpWebRequest)
            Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)

            Using reader As New StreamReader(response.GetResponseStream())
                TxtDoc = reader.ReadToEnd()
            End Using

            ' Line feeds are turned into '$' before splitting, so a version spread across several
            ' lines becomes one tokenised string. Its first four tokens form the version.
            TxtDoc = TxtDoc.Replace(ControlChars.Lf, "$"c)
            Work_String = Utilities.SplitNonEmpty(TxtDoc)

            Dim OnlineVersion2 As New Version(Work_String(0), Work_String(1), Work_String(2), Work_String(3))
            Return OnlineVersion2

        Catch
            Return Nothing
        End Try
    End Function
#End Region
End Module
#End Region
