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
        Dim main As frmMain = My.Forms.frmMain
        main.ApplySettingsToControls(0)
        ModelRenderer.RenderPicture(main.GetPictureBox1, AppState.View, AppState.ExportSettings)
    End Sub

    Public Sub RestoreDefaultsModel()
        My.Forms.frmMain.RestoreDefaultSettings(2)
    End Sub

    Public Sub RestoreDefaultsNVMDiagrams()
        My.Forms.frmMain.RestoreDefaultSettings(3)
    End Sub

    Public Sub RestoreDefaultsColors()
        My.Forms.frmMain.RestoreDefaultSettings(4)
    End Sub

    Public Sub RestoreDefaultsDecimals()
        My.Forms.frmMain.RestoreDefaultSettings(5)
    End Sub

    Public Sub RestoreDefaultsResults()
        My.Forms.frmMain.RestoreDefaultSettings(7)
    End Sub

End Module
