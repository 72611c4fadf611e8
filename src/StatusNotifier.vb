''' <summary>
''' Shows a short message on a label and hides it again after the given seconds
''' (Utilities.MessageTimer and HideMessage). A status-strip label keeps its text.
''' </summary>
Public Module StatusNotifier

    Public Enum NotificationKind
        Information
        Success
        Warning
        [Error]
    End Enum

    Public Sub ShowNotification(target As Object, text As String, kind As NotificationKind, seconds As Single)
        Dim colour As Color = Color.Black
        Select Case kind
            Case NotificationKind.Success : colour = Color.DarkGreen
            Case NotificationKind.Warning : colour = Color.DarkOrange
            Case NotificationKind.Error : colour = Color.DarkRed
        End Select
        If TypeOf target Is ToolStripItem Then
            DirectCast(target, ToolStripItem).Text = text
            DirectCast(target, ToolStripItem).ForeColor = colour
        ElseIf TypeOf target Is Label Then
            HideNotification()
            Utilities.MessageLabel = DirectCast(target, Label)
            Utilities.MessageLabel.Text = text
            Utilities.MessageLabel.ForeColor = colour
            Utilities.MessageLabel.Visible = True
            Utilities.MessageLabel.BringToFront()
            Utilities.MessageTimer.Interval = CInt(Math.Max(1, seconds * 1000))
            Utilities.MessageTimer.Enabled = True
        End If
    End Sub

    Public Sub HideNotification()
        If Utilities.MessageTimer.Enabled Then Utilities.HideMessage(Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' After a model edit: the main window records the history and redraws.
    ''' </summary>
    Public Sub UpdateDrawing()
        My.Forms.frmMain.UpdateDrawing()
    End Sub

    ''' <summary>
    ''' The cursor coordinates in the main window's status bar.
    ''' </summary>
    Public Sub UpdateMousePosition()
        My.Forms.frmMain.UpdateMousePosition()
    End Sub

End Module
