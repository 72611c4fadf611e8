Friend Module Resources2

    ''' <summary>
    ''' The window icon: the icon of the program file.
    ''' </summary>
    Friend Function GetFirstIcon() As Icon
        Return Icon.ExtractAssociatedIcon(Application.ExecutablePath)
    End Function

End Module
