''' <summary>
''' The settings module that FrmSettings calls (written from its calls): applying the
''' current settings to the main window, and the per-group restores of the defaults, which the main
''' window's RestoreDefaultSettings does for its group numbers.
''' </summary>
Friend Module SettingsModule

    ''' <summary>
    ''' The main window's option tabs take the current settings and its picture is redrawn with them.
    ''' </summary>
    Public Sub ApplySettings()
        Dim main As frmMain = MyInstances.GetForms().MainForm
        main.ApplySettingsToControls(0)
        ModelRenderer.RenderPicture(main.GetPictureBox1, AppState.View, AppState.ExportSettings)
    End Sub

    Public Sub RestoreDefaultsModel()
        MyInstances.GetForms().MainForm.RestoreDefaultSettings(2)
    End Sub

    Public Sub RestoreDefaultsNVMDiagrams()
        MyInstances.GetForms().MainForm.RestoreDefaultSettings(3)
    End Sub

    Public Sub RestoreDefaultsColors()
        MyInstances.GetForms().MainForm.RestoreDefaultSettings(4)
    End Sub

    Public Sub RestoreDefaultsDecimals()
        MyInstances.GetForms().MainForm.RestoreDefaultSettings(5)
    End Sub

    Public Sub RestoreDefaultsResults()
        MyInstances.GetForms().MainForm.RestoreDefaultSettings(7)
    End Sub

End Module
