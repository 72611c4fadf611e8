''' <summary>
''' The release-notes window that the update offer opens (frmMain.Startup.vb): a modeless
''' form with the given title showing the text fetched from the given address.
''' </summary>
Public Class DownloadForm
    Inherits System.Windows.Forms.Form

    Private ReadOnly _url As String
    Private ReadOnly _notes As New TextBox

    Public Sub New(ByVal url As String, ByVal title As String)
        _url = url
        Me.Text = title
        Me.ClientSize = New System.Drawing.Size(560, 360)
        Me.StartPosition = FormStartPosition.CenterScreen
        _notes.Multiline = True
        _notes.ReadOnly = True
        _notes.ScrollBars = ScrollBars.Both
        _notes.Dock = DockStyle.Fill
        Me.Controls.Add(_notes)
    End Sub

    ''' <summary>
    ''' The notes are fetched when the form is first shown; a failed fetch shows its message.
    ''' </summary>
    Private Sub DownloadForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            Using client As New System.Net.WebClient
                client.Encoding = System.Text.Encoding.UTF8
                _notes.Text = client.DownloadString(_url)
            End Using
        Catch ex As Exception
            _notes.Text = ex.Message
        End Try
    End Sub

End Class
