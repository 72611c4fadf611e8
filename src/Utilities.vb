Imports System.IO
Imports System.Security.Cryptography
Imports System.Configuration
Imports System.Xml

Public Module Utilities
    Public MessageTimer As Windows.Forms.Timer = New Windows.Forms.Timer()
    Public MessageLabel As Label = New Label()

    ''' <summary>
    ''' value must not be Nothing, because ToString is called on it. Example: "AB" becomes "QUI=".
    ''' </summary>
    Function ToBase64(ByVal value As Object) As String
        Dim enc As System.Text.Encoding = System.Text.Encoding.UTF8
        Dim byt As Byte() = enc.GetBytes((CObj(value)).ToString())
        Dim base64 As String = System.Convert.ToBase64String(byt)
        Return base64
    End Function

    ''' <summary>
    ''' Text that is not valid Base64 throws FormatException; the decoded bytes are read as UTF-8.
    ''' </summary>
    Function FromBase64(ByVal value As Object) As String
        Dim base64 As String = CStr(value)
        Dim b() As Byte = System.Convert.FromBase64String(base64)
        Dim dec As String = New String(System.Text.Encoding.UTF8.GetChars(b))
        Return dec
    End Function


    ''' <summary>
    ''' The Rijndael key comes from the MD5 hash of passphrase, and the ASCII bytes of plainText are
    ''' what get encrypted. Any failure returns Nothing.
    ''' </summary>
    Function EncryptText(ByVal plainText As String, ByVal passphrase As String) As String
        Dim md5 As New MD5CryptoServiceProvider()
        Dim des As New RijndaelManaged()

        Dim [out] As [String] = String.Empty
        Try
            'load key and make sure it is 32 bytes long
            Dim tmp() As Byte
            ReDim tmp(31)
            Dim tmp2() As Byte
            tmp2 = md5.ComputeHash(System.Text.Encoding.ASCII.GetBytes(passphrase))
            Array.Copy(tmp2, 0, tmp, 0, 16)
            Array.Copy(tmp2, 0, tmp, 15, 16)
            des.Key = tmp
            des.Mode = CipherMode.ECB

            ' Buffer holding the data to encrypt
            Dim buf() As Byte
            ' Create a new encryptor 
            Using desEncrypt As ICryptoTransform = des.CreateEncryptor()
                ' Buffer used to store encrypted data
                Dim encrypted() As Byte

                buf = System.Text.Encoding.ASCII.GetBytes(plainText)
                ' Does the following line of code encrypt the data in plainText.
                ' Convert to base 64 string to avoid data loss with null characters.
                encrypted = desEncrypt.TransformFinalBlock(buf, 0, buf.Length)
                [out] = Convert.ToBase64String(encrypted)
                Return [out]
            End Using
        Catch e As Exception

            Return Nothing
        Finally
            md5.Clear()
            des.Clear()
        End Try
    End Function


    ''' <summary>
    ''' The same passphrase must be passed as to EncryptText to rebuild the key. Nothing is returned
    ''' when cipherText is not Base64 or fails to decrypt.
    ''' </summary>
    Function DecryptText(ByVal cipherText As String, ByVal passphrase As String) As String
        Dim md5 As New MD5CryptoServiceProvider()
        Dim des As New RijndaelManaged()
        Dim [out] As [String] = String.Empty
        Try
            'load key and make sure it is 32 bytes long
            Dim tmp() As Byte
            ReDim tmp(31)
            Dim tmp2() As Byte
            tmp2 = md5.ComputeHash(System.Text.Encoding.ASCII.GetBytes(passphrase))
            Array.Copy(tmp2, 0, tmp, 0, 16)
            Array.Copy(tmp2, 0, tmp, 15, 16)
            des.Key = tmp
            des.Mode = CipherMode.ECB

            ' Create a new decryptor
            Using desdencrypt As ICryptoTransform = des.CreateDecryptor()

                ' This is used to store the encrypted data
                Dim encrypted() As Byte
                encrypted = Convert.FromBase64String(cipherText)

                ' Does the following line of code decrypt the data in cipherText.
                [out] = System.Text.Encoding.ASCII.GetString(desdencrypt.TransformFinalBlock(encrypted, 0, encrypted.Length))
                Return [out]
            End Using
        Catch e As Exception

            Return Nothing
        Finally
            md5.Clear()
            des.Clear()
        End Try
    End Function

    ''' <summary>
    ''' Timer handler: the message shows once per start of the timer.
    ''' </summary>
    Sub HideMessage(ByVal sender As Object, ByVal e As EventArgs)
        'Make label invisible again
        MessageLabel.Visible = False
        'Stop the timer
        MessageTimer.Enabled = False
    End Sub

    Public Function GetCurrentFileName() As String
        ' VB's = treats Nothing as equal to "", so a path that was never set also returns "".
        If AppState.FilePath = String.Empty Then
            Return ""
        End If
        Return Path.GetFileName(AppState.FilePath)
    End Function

    ''' <summary>
    ''' Build counts days from the base date below and Revision counts two-second steps. Example:
    ''' Build 100 and Revision 21600 give day 100 at 12:00, plus one hour when daylight saving is in
    ''' effect.
    ''' </summary>
    Private Function ComputeDate(ByVal v As Version) As DateTime
        Dim lt As DateTime = Now
        Dim tz As TimeZone = TimeZone.CurrentTimeZone
        Dim IsDst As Integer

        ' Daylight saving is judged for the current time, not the build date, so the added hour
        ' depends on when this runs.
        If System.TimeZone.IsDaylightSavingTime(lt, tz.GetDaylightChanges(Now.Year)) = True Then
            IsDst = 1
        Else
            IsDst = 0
        End If
        Dim dt As DateTime = New DateTime(2000, 1, 1, 0, 0, 0)
        Dim tempDate As DateTime = dt.AddDays(v.Build)

        Return tempDate.AddSeconds((v.Revision * 2)).AddHours(IsDst)
    End Function

    Function GetBuildDateText(ByVal v As System.Version) As String
        ' The format is month/day/year with 24-hour time; "/" and ":" follow the current culture's
        ' separators.
        Return ComputeDate(v).ToString("MM/dd/yyyy HH:mm")
    End Function

    ''' <summary>
    ''' Multiplying by Factor converts a value to the SI unit. Example: 12 in * 0.0254 = 0.3048 m.
    ''' Each call rebuilds the arrays.
    ''' </summary>
    Sub LoadUnitTables()
        'it is for converting value to SI unit
        ReDim UnitCatalog.UnitTables.LengthUnits(5)

        ' Entries are looked up by index, so the order and count here must stay in step with their
        ' users.
        UnitCatalog.UnitTables.LengthUnits(0).Symbol = "m"
        UnitCatalog.UnitTables.LengthUnits(0).Factor = 1.0#

        UnitCatalog.UnitTables.LengthUnits(1).Symbol = "mm"
        UnitCatalog.UnitTables.LengthUnits(1).Factor = 0.001

        UnitCatalog.UnitTables.LengthUnits(2).Symbol = "cm"
        UnitCatalog.UnitTables.LengthUnits(2).Factor = 0.01

        UnitCatalog.UnitTables.LengthUnits(3).Symbol = "ft"
        UnitCatalog.UnitTables.LengthUnits(3).Factor = 0.3048

        UnitCatalog.UnitTables.LengthUnits(4).Symbol = "in"
        UnitCatalog.UnitTables.LengthUnits(4).Factor = 0.0254

        UnitCatalog.UnitTables.LengthUnits(5).Symbol = "yd"
        UnitCatalog.UnitTables.LengthUnits(5).Factor = 0.9144

        ReDim UnitCatalog.UnitTables.ForceUnits(3)


        UnitCatalog.UnitTables.ForceUnits(0).Symbol = "N"
        UnitCatalog.UnitTables.ForceUnits(0).Factor = 1

        UnitCatalog.UnitTables.ForceUnits(1).Symbol = "kN"
        UnitCatalog.UnitTables.ForceUnits(1).Factor = 1000.0#

        UnitCatalog.UnitTables.ForceUnits(2).Symbol = "kgf"
        UnitCatalog.UnitTables.ForceUnits(2).Factor = 9.80665

        UnitCatalog.UnitTables.ForceUnits(3).Symbol = "lbf"
        UnitCatalog.UnitTables.ForceUnits(3).Factor = 4.4482216152605

    End Sub


    ''' <summary>
    ''' Changes only nodes named "value" whose first attribute equals key, found two levels under a
    ''' "setting" element. Their "value" children get newValue, and the file is saved even when
    ''' nothing matched.
    ''' </summary>
    Sub UpdateConfigValue(ByVal key As String, ByVal newValue As String)
        Dim configFile As System.Configuration.Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        'Get Configuration File Path

        Dim xmlDoc As New XmlDocument
        ' With no resolver, external DTDs and entities are not fetched during loading.
        xmlDoc.XmlResolver = Nothing
        Try

            ' Whitespace is kept so the saved file changes only in the edited values.
            xmlDoc.PreserveWhitespace = True
            xmlDoc.Load(configFile.FilePath.Trim())
        Catch loadError As Exception
            ' A load failure is shown to the user and processing continues.
            MsgBox(loadError.Message)
        End Try
        Try
            For i As Integer = 0 To xmlDoc.GetElementsByTagName("setting").Count - 1
                For j As Integer = 0 To xmlDoc.GetElementsByTagName("setting").Item(i).ChildNodes().Count - 1
                    For k As Integer = 0 To xmlDoc.GetElementsByTagName("setting").Item(i).ChildNodes().Item(j).ChildNodes().Count - 1
                        If xmlDoc.GetElementsByTagName("setting").Item(i).ChildNodes().Item(j).ChildNodes().Item(k).Name = "value" Then
                            If xmlDoc.GetElementsByTagName("setting").Item(i).ChildNodes().Item(j).ChildNodes().Item(k).Attributes.Item(0).Value = key Then
                                For x As Integer = 0 To xmlDoc.GetElementsByTagName("setting").Item(i).ChildNodes().Item(j).ChildNodes().Item(k).ChildNodes().Count - 1
                                    If xmlDoc.GetElementsByTagName("setting").Item(i).ChildNodes().Item(j).ChildNodes().Item(k).ChildNodes().Item(x).Name = "value" Then
                                        xmlDoc.GetElementsByTagName("setting").Item(i).ChildNodes().Item(j).ChildNodes().Item(k).ChildNodes().Item(x).InnerText = newValue
                                    End If

                                Next


                            End If
                        End If
                    Next

                Next
            Next
            xmlDoc.Save(configFile.FilePath.Trim())
        Catch saveError As Exception
            MsgBox(saveError.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Tabs count as spaces and runs of separators collapse. Example: "a", two tabs, "b c" gives
    ''' {"a", "b", "c"}. A blank line gives an empty array, because x stays -1.
    ''' </summary>
    Function SplitTokens(ByVal line As String) As String()
        line = line.Replace(ControlChars.Tab, " "c)

        Dim parts() As String = Split(line, " ", , CompareMethod.Binary)

        Dim x As Integer = -1
        For i As Integer = 0 To parts.Length - 1
            If parts(i) = String.Empty Then
                Continue For
            Else
                x += 1
                ' The array is compacted in place; x never passes i, so no entry is overwritten
                ' before it is read.
                parts(x) = parts(i)
            End If
        Next

        ReDim Preserve parts(x)
        Return parts
    End Function

    'Split a line of text on spaces, dropping empty entries
    Function SplitNonEmpty(ByVal line As String) As String()
        'Convert to Array of strings
        Dim parts() As String = Split(line, " ", , CompareMethod.Binary)

        'Eliminate all the sStrings that are equal to Nothing
        Dim x As Integer = -1
        ' Unlike SplitTokens, tabs are not separators here, so a tab stays inside its token.
        For i As Integer = 0 To parts.Length - 1
            If parts(i) = String.Empty Then
                Continue For
            Else
                x += 1
                parts(x) = parts(i)
            End If
        Next

        'Resize the array 
        ReDim Preserve parts(x)
        Return parts
    End Function

End Module
