''' <summary>
''' Stand-in for the program's hidden string table. It decodes nothing and holds no wording:
''' every key answers its own number as text. Only the keys whose value the code parses, or that
''' the model file format needs, answer the plainest value that lets that code work.
''' </summary>
Public Module StringTable

    Public Function hu(key As Integer) As String
        Select Case key
            Case -1870176873 ' field separator of the structures' ToString
                Return " "
            Case -1870144060, -1870144464, -1870144221, -1870180840
                Return ""
            Case -1870177555 ' passphrase of the stored URLs
                Return "URL_KEY_PLACEHOLDER"
        End Select
        Return key.ToString()
    End Function

    Public Function GetString(key As Integer) As String
        Return hu(key)
    End Function

End Module

''' <summary>
''' Stand-in for the program's hidden version-history strings: each index answers its number as
''' text, except the pieces of the model file header and the separators that the model file and
''' the update-information reply need.
''' </summary>
Public Module ProjectVersionHistoryModule

    Public Function ProjectVersionHistory(index As Integer) As String
        Select Case index
            Case 0, 2
                Return ""
            Case 10
                Return vbNewLine & vbNewLine
            Case 64
                Return vbNewLine & vbNewLine & "2 "
            Case 53, 59
                Return vbNewLine
            Case 69
                Return " "
            Case 72
                Return "URL_KEY_PLACEHOLDER"
        End Select
        Return index.ToString()
    End Function

End Module
