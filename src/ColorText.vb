Friend Module ColorText

    ''' <summary>
    ''' Each channel is padded to two upper-case hex digits and alpha is dropped. Example: RGB(10,
    ''' 200, 5) gives "#0AC805".
    ''' </summary>
    Function ToHexColor(ByVal color As Color) As String
        Dim R As String = Hex(color.R)
        Dim G As String = Hex(color.G)
        Dim B As String = Hex(color.B)
        If R.Length = 1 Then
            R = (CStr(0) & R)
        End If
        If G.Length = 1 Then
            G = (CStr(0) & G)
        End If
        If B.Length = 1 Then
            B = (CStr(0) & B)
        End If
        Return "#" & R & G & B
    End Function

    ''' <summary>
    ''' convert a transparency percentage [0,100] to an opacity value [255,0]
    ''' </summary>
    ''' <param name="val">parameters to be converted</param>
    ''' <returns>opacity value</returns>
    ''' 
    Function TransparencyToByte(ByVal val As Integer) As Integer
        ' Example: 40 gives 2.55 * 60 = 153, 0 gives 255 and 100 gives 0. Inputs outside 0 to 100
        ' are not clamped.
        Return CInt(2.55 * (100 - val))
    End Function

    ''' <summary>
    ''' Append a string to a rich text box control using a specified font, text color and background color.
    ''' </summary>
    ''' <param name="box">The text box control on which to write.</param>
    ''' <param name="text">The text to be written.</param>
    ''' <param name="font">The font used to write the text.</param>
    ''' <param name="foreColor">The font color.</param>
    ''' <param name="backColor">The background color used as highlight.</param>
    ''' <param name="alignment">Text alignment within the control.</param>
    ''' <param name="startNewLine">Specifies if the text begins on a new line.</param>
    ''' 
    Sub AppendFormattedText(ByVal box As RichTextBox, ByVal text As String, ByVal font As Font,
                           ByVal foreColor As Color, ByVal backColor As Color, ByVal alignment As HorizontalAlignment, ByVal startNewLine As Boolean)
        ' The caret moves to the end first, so the Selection settings apply to the appended text
        ' and not to an existing selection.
        box.SelectionStart = Len(box.Text)
        box.SelectionFont = font
        box.SelectionColor = foreColor
        box.SelectionAlignment = alignment
        box.SelectionBackColor = backColor
        If startNewLine Then
            ' The line break goes before the text, so startNewLine ends the previous line, not
            ' this one.
            box.AppendText(vbCrLf & text)
        Else
            box.AppendText(text)
        End If
        ' The caret is left at the end, so the next call continues from there.
        box.SelectionStart = Len(box.Text)
    End Sub


End Module
