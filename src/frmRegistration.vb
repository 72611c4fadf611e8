''' <summary>
''' Constructs the form by running the base constructor first, then InitializeComponent.
''' </summary>
Public Class frmRegistration

    '--------------------------------------------------
    'Purpose: Initalise
    '--------------------------------------------------
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

End Class
