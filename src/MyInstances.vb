''' <summary>
''' The application object and the forms under the names the code reaches them by.
''' </summary>
Friend Module MyInstances

    Friend Function GetApplication() As My.MyApplication
        Return My.Application
    End Function

    Private ReadOnly _forms As New FormAccessors

    Friend Function GetForms() As FormAccessors
        Return _forms
    End Function

    Friend Class FormAccessors

        Public ReadOnly Property MainForm As frmMain
            Get
                Return My.Forms.frmMain
            End Get
        End Property

        Public ReadOnly Property Form1 As frmMain
            Get
                Return My.Forms.frmMain
            End Get
        End Property

        ' The model dialogs (issue 6). The materials and sections dialog is kept until disposed.
        Public ProjectSettingsFormInstance As frmMaterialsSections

        Public Function GetProjectSettingsForm() As frmMaterialsSections
            If ProjectSettingsFormInstance Is Nothing OrElse ProjectSettingsFormInstance.IsDisposed Then ProjectSettingsFormInstance = New frmMaterialsSections
            Return ProjectSettingsFormInstance
        End Function

        Public Function GetEditorForm() As frmModelTable
            Return New frmModelTable(frmModelTable.TableKind.Nodes)
        End Function

        Public Function GetSectionsForm() As frmModelTable
            Return New frmModelTable(frmModelTable.TableKind.NodalLoads)
        End Function

        Public Function GetMaterialSectionForm() As frmModelTable
            Return New frmModelTable(frmModelTable.TableKind.Elements)
        End Function

        Public Function GetElementsForm() As frmModelTable
            Return New frmModelTable(frmModelTable.TableKind.ElementLoads)
        End Function

        ''' <summary>The settings form: its default instance, a new one once that was closed.</summary>
        Public Function GetSettingsForm() As FrmSettings
            Return My.Forms.FrmSettings
        End Function

        Public ReadOnly Property AboutForm As frmAbout
            Get
                Return My.Forms.frmAbout
            End Get
        End Property

        ''' <summary>Body loads, unit converter, DXF import: each its default instance, a new one once closed.</summary>
        Public Function GetLoadCaseForm() As frmBodyLoads
            Return My.Forms.frmBodyLoads
        End Function

        Public Function GetOptionsForm() As FrmUnits22
            Return My.Forms.FrmUnits22
        End Function

        Public ReadOnly Property OptionsForm As FrmImportDXF
            Get
                Return My.Forms.FrmImportDXF
            End Get
        End Property

    End Class

End Module

Friend Module Resources2

    ''' <summary>
    ''' The window icon: the icon of the program file.
    ''' </summary>
    Friend Function GetFirstIcon() As Icon
        Return Icon.ExtractAssociatedIcon(Application.ExecutablePath)
    End Function

End Module
