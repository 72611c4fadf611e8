''' <summary>
''' Shows a short message on a label and hides it again after the given seconds
''' (Utilities.MessageTimer and HideMessage). A status-strip label keeps its text. Every name the
''' forms use for this does the same thing.
''' </summary>
Public Module StatusNotifier

    Public Enum NotificationKind
        Information
        Info = Information
        InfoMsg = Information
        InformationMessage = Information
        TopLeft = Information
        Success
        Warning
        [Error]
        ErrorMsg = [Error]
        Critical = [Error]
        Failure = [Error]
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

    Public Sub Notify(target As Object, text As String, kind As NotificationKind, seconds As Single)
        ShowNotification(target, text, kind, seconds)
    End Sub

    Public Sub Notify()
        HideNotification()
    End Sub

    Public Sub ShowTextInfo(target As Object, text As String, kind As NotificationKind, seconds As Single)
        ShowNotification(target, text, kind, seconds)
    End Sub

    Public Sub ShowToolTipOnTopRightCorner(target As Object, text As String, kind As NotificationKind, seconds As Single)
        ShowNotification(target, text, kind, seconds)
    End Sub

    Public Sub ShowProgress(target As Object, text As String, kind As NotificationKind, seconds As Single)
        ShowNotification(target, text, kind, seconds)
    End Sub

    Public Sub ShowMessage(target As Object, text As String, kind As NotificationKind, seconds As Single)
        ShowNotification(target, text, kind, seconds)
    End Sub

    Public Sub AddToMessageLog(target As Object, text As String, kind As NotificationKind, seconds As Single)
        ShowNotification(target, text, kind, seconds)
    End Sub

    Public Sub ShowStatusBarMessage(target As Object, text As String, kind As NotificationKind, seconds As Single)
        ShowNotification(target, text, kind, seconds)
    End Sub

    Public Sub WriteToStatusBar(target As Object, text As String, kind As NotificationKind, seconds As Single)
        ShowNotification(target, text, kind, seconds)
    End Sub

    Public Sub ShowNotificationMessageTemp(target As Object, text As String, kind As NotificationKind, seconds As Single)
        ShowNotification(target, text, kind, seconds)
    End Sub

    Public Sub hg(target As Object, text As String, kind As NotificationKind, seconds As Single)
        ShowNotification(target, text, kind, seconds)
    End Sub

    Public Sub ClearMessages()
        HideNotification()
    End Sub

    Public Sub efClsMath()
        HideNotification()
    End Sub

    Public Sub AppDeactivate()
        HideNotification()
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
