Public NotInheritable Class ConfirmationDialog
#Region "Variables Declaration"

#End Region
    ''' <summary>
    ''' Custom message form
    ''' </summary>
    ''' <param name="TitleStr">Title</param>
    ''' <param name="HdrStr">Header</param>
    ''' <param name="BtnOkText">OK Button Text</param>
    ''' <param name="BtnYesText">Yes Button Text</param>
    ''' <param name="BtnCancelText">Cancel Button Text</param>
    ''' <param name="BtnYesEnabled">Yes Button Enabled</param>
    Public Sub New(ByVal TitleStr As String, ByVal HdrStr As String, ByVal BtnOkText As String, ByVal BtnYesText As String, ByVal BtnCancelText As String, Optional ByVal BtnYesEnabled As Boolean = True)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = AppState.Title

        'Set the text
        TitleLabel.Text = TitleStr
        MessageLabel.Text = HdrStr
        OkButton.Text = BtnOkText
        YesButton.Text = BtnYesText
        CancelButton.Text = BtnCancelText
        ' Yes is also the form's AcceptButton, so Enter presses it.
        YesButton.Enabled = BtnYesEnabled
        ' Cancel is the preset answer, so closing the dialog without pressing a button reads as
        ' Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel


    End Sub

    Private Sub YesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YesButton.Click
        ' Close is still called so the dialog also closes when it was not shown modally.
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub


    ''' <summary>
    ''' Escape also lands here, because this button is the form's CancelButton.
    ''' </summary>
    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ConfirmationDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
