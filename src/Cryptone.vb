''' <summary>
''' Keeps registration state in shared module fields and saves it to a config file. WriteConfigFile
''' joins the seven fields as CRLF-separated lines, shifts them through Crypting with the seed key
''' and writes the file. ReadConfigFile reverses the shift and splits the lines back into the fields
''' in the same order. ActivateKey derives a printable string from a text and a key.
''' </summary>
Module Cryptone
    Public ConfigFile As String = System.Environment.SystemDirectory & "\lxkgifnoc.dll" 'this would be the hidden config file containing all the registration stuff
    Public strSeedKey As String = "V1.01of2006" 'in the crypting stuff
    Public blnIsRegistered As Boolean
    Public blnMnuRegister As Boolean
    Public blnMnuRegisterProduct As Boolean
    Public strUserName As String
    Public strRegisterKey As String
    Public strActivationKey As String
    Public intNumberOfTimesSaved As Integer
    Public strRegisterSplit() As String

    ''' <summary>
    ''' Adds the current key character's code to each text character when encrypting and subtracts
    ''' it when decrypting, so the same key restores the text; the key index goes back to 0 when it
    ''' reaches key.Length - 1.
    ''' </summary>
    Public Function Crypting(ByVal etxt As String, ByVal key As String, ByVal encrypt As Boolean) As String
        'take etxt; if encrypt=true then encrypt using ascii and the key, else decrypt.  will work on any string, not just alphanumeric.  
        Dim e, i As Integer
        Dim ch() As Char
        Dim dih() As Char
        Dim ech(etxt.Length - 1) As Char
        Dim kh() As Char
        ch = etxt.ToCharArray
        kh = key.ToCharArray
        For e = 0 To ch.Length - 1
            If encrypt Then
                ech(e) = Chr(Asc(ch(e)) + Asc(kh(i)))
            Else
                ech(e) = Chr(Asc(ch(e)) - Asc(kh(i)))
            End If
            i = i + 1
            If i = key.Length - 1 Then i = 0
        Next
        dih = ech
        Crypting = New String(dih)
    End Function

    Public Function ActivateKey(ByVal etxt As String, ByVal key As String) As String
        Dim e, i As Integer
        Dim ch() As Char
        Dim dih() As Char
        Dim ech(etxt.Length - 1) As Char
        Dim kh() As Char
        Dim xi As Integer
        ch = etxt.ToCharArray
        kh = key.ToCharArray
        For e = 0 To ch.Length - 1
            ' Averages the two codes with integer division, e.g. 'A' (65) and 'a' (97) give 81,
            ' 'Q'; averages outside 33..125 become '!' or '}'.
            xi = ((Asc(ch(e)) + Asc(kh(i))) \ 2)
            If xi > 125 Then
                ech(e) = "}"
            ElseIf xi < 33 Then
                ech(e) = "!"
            Else
                ech(e) = Chr(xi)
            End If
            i = i + 1
            If i = key.Length - 1 Then i = 0
        Next
        dih = ech
        ActivateKey = New String(dih)
    End Function

    Public Sub ReadConfigFile()
        Dim dec As String
        Dim tfi As New TextFileIn
        tfi.TextFileInDirect(ConfigFile, False)
        dec = Cryptone.Crypting(tfi.Text, strSeedKey, False)
        ' Indexes must match the write order in WriteConfigFile; a file with fewer than seven
        ' lines makes the indexing below throw.
        strRegisterSplit = Split(dec, vbCrLf)
        blnIsRegistered = CBool(strRegisterSplit(0))
        blnMnuRegister = CBool(strRegisterSplit(1))
        blnMnuRegisterProduct = CBool(strRegisterSplit(2))
        strUserName = (strRegisterSplit(3))
        strRegisterKey = strRegisterSplit(4)
        strActivationKey = strRegisterSplit(5)
        intNumberOfTimesSaved = CInt(strRegisterSplit(6))
    End Sub
    Public Sub WriteConfigFile()
        Dim enc As String
        Dim tfo As New TextFileOut
        ' No CRLF follows the last value, so Split gives exactly seven entries when no field holds
        ' a line break.
        enc &= blnIsRegistered & vbCrLf
        enc &= blnMnuRegister.ToString & vbCrLf
        enc &= blnMnuRegisterProduct.ToString & vbCrLf
        enc &= strUserName & vbCrLf
        enc &= strRegisterKey & vbCrLf
        enc &= strActivationKey & vbCrLf
        enc &= intNumberOfTimesSaved.ToString
        enc = Cryptone.Crypting(enc, strSeedKey, True)
        tfo.Text = enc
        tfo.OverWrite = True
        tfo.TextFileOutDirect(ConfigFile)
    End Sub


End Module
