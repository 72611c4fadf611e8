''' <summary>
''' Lets the splash window be dragged by its own surface: mouse down records the cursor's offset
''' from the window's corner, mouse move keeps that offset while the button is held, and mouse up
''' ends the drag; loading hides the control box, clears the caption and styles the title label.
''' </summary>
Public NotInheritable Class FrmSplashScreen
    Dim IsDown As Boolean
    Dim PosX As Integer
    Dim PosY As Integer

    Private Sub FrmSplashScreen_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        IsDown = True
        ' Example: with the cursor at screen X 500 and Left at 420, PosX is 80, so a move to X 600
        ' sets Left to 520.
        PosX = Cursor.Position.X - Me.Left
        PosY = Cursor.Position.Y - Me.Top
    End Sub

    Private Sub FrmSplashScreen_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        If IsDown Then
            Me.Top = Cursor.Position.Y - PosY
            Me.Left = Cursor.Position.X - PosX
        End If
    End Sub

    Private Sub FrmSplashScreen_MouseUp(sender As Object, e As MouseEventArgs) Handles MyBase.MouseUp
        IsDown = False
    End Sub

    Private Sub FrmSplashScreen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ControlBox = False
        Me.Text = String.Empty

        Me.TitleLabel.Text = "Beam 2D"
        Me.TitleLabel.ForeColor = Color.White
        Me.TitleLabel.Font = New Font(Me.TitleLabel.Font, FontStyle.Regular)
    End Sub

End Class
