''' <summary>
''' Holds program-wide shared state (function and table arrays, variable lists, form and zoom
''' settings, licence fields) alongside standalone helpers that other code calls directly. The
''' helpers cover reversible text encryption through one shared Triple DES instance,
''' case-insensitive variable lookup, basic statistics (sum of squares, variance, standard
''' deviation, z-scores, Gaussian samples), fixed-width and thousands-separated formatting, and a
''' format check on licence strings. Most helpers trap errors with On Error and show a message box
''' instead of throwing. Encrypt and decrypt share one TripleDes object, so text encrypted in a run
''' decrypts only with that same object's key and IV.
''' </summary>
Module Module1

    Public iFunctions() As ClassFun.functionType
    Public rFunctions() As ClassFun.functionType
    Public lFunctions() As ClassFun.functionType
    Public aFunctions() As ClassFun.functionType
    Public bFunctions() As ClassFun.functionType
    Public tables() As ClassFun.tableType
    Public printVariables() As ClassVar.variableType
    Public infileNameString As String
    Public reSizeObject As ClassReSize
    Public currentForm As Form
    Public variables() As ClassVar.variableType
    Public pCodes() As String
    Public pLines() As Integer
    Public timeVar As ClassVar.variableType
    Public license As String
    Public evaluationCopy As Boolean
    Public userName As String
    Public exportPath As String
    Public defaultDirectory As String
    Public maxTopDouble As Double = 9.99999999999E+11
    Public currentZoomSize As Single = 1
    Public previousZoomSize As Single = 1
    Public originalSizesLoaded As Boolean = False

#Region "EncryptionDecryption"
    ''' <summary>
    ''' One provider instance supplies the key and IV for both encrypt and decrypt; the provider
    ''' generates a random key and IV when created unless code sets them, so ciphertext from one
    ''' instance cannot be read back by another.
    ''' </summary>
    Public TripleDes As New System.Security.Cryptography.TripleDESCryptoServiceProvider
    ''' <summary>
    ''' Derives a fixed-length byte array from a string by hashing its UTF-16 bytes with SHA-1 (20
    ''' bytes); ReDim Preserve then cuts or zero-pads, so length 24 gives the 20 digest bytes plus 4
    ''' zero bytes, and length 8 gives the first 8 digest bytes.
    ''' </summary>
    Function TruncateHash(
        ByVal key As String,
        ByVal length As Integer) As Byte()

        Dim sha1 As New System.Security.Cryptography.SHA1CryptoServiceProvider

        ' Hash the key.  
        Dim keyBytes() _
            As Byte = System.Text.Encoding.Unicode.GetBytes(key)
        Dim hash() As Byte = sha1.ComputeHash(keyBytes)

        ' Truncate or pad the hash.  
        ReDim Preserve hash(length - 1)
        Return hash
    End Function
    ''' <summary>
    ''' Encodes the text as UTF-16, pushes it through an encrypting CryptoStream into a memory
    ''' stream, and returns the ciphertext as Base64 so it can be kept in a string.
    ''' </summary>
    Public Function encrypt(ByRef decryptedText As String) As String
        Dim encryptedText As String
        Dim decryptedBytes() As Byte = _
            System.Text.Encoding.Unicode.GetBytes(decryptedText)
        Dim ms As New System.IO.MemoryStream
        Dim cs As System.Security.Cryptography.CryptoStream
        On Error GoTo err_
        cs = New Security.Cryptography.CryptoStream(ms,
            TripleDes.CreateEncryptor,
            Security.Cryptography.CryptoStreamMode.Write)
        cs.Write(decryptedBytes, 0, decryptedBytes.Length)
        ' Writes the last padded block; without it the memory stream would lack the tail of the
        ' ciphertext.
        cs.FlushFinalBlock()
        encryptedText = Convert.ToBase64String(ms.ToArray)
        Return encryptedText
' After the message box the function ends without a Return, so the caller receives Nothing.
err_:
        MsgBox("Encrypt:" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Function
    Public Function decrypt(ByRef encryptedText As String) As String
        Dim decryptedText As String
        ' This conversion runs before On Error is set, so malformed Base64 raises to the caller
        ' rather than reaching the message box.
        Dim encryptedBytes() As Byte = Convert.FromBase64String(encryptedText)
        Dim ms As New System.IO.MemoryStream
        Dim cs As System.Security.Cryptography.CryptoStream
        On Error GoTo err_
        cs = New Security.Cryptography.CryptoStream(ms,
       TripleDes.CreateDecryptor,
       Security.Cryptography.CryptoStreamMode.Write)
        cs.Write(encryptedBytes, 0, encryptedBytes.Length)
        cs.FlushFinalBlock()
        decryptedText = System.Text.Encoding.Unicode.GetString(ms.ToArray)
        Return decryptedText
err_:
        MsgBox("Decrypt:" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Function
#End Region

    Public maxRecord As Integer = 50
    ''' <summary>
    ''' Declares 13 slots, indexed 0 to 12.
    ''' </summary>
    Public profiles(12) As String
    Public licenseChecked As Boolean = False
    Public psv As New ClassVar.plotSettingVar

    ''' <summary>
    ''' Only the text before the first dot is matched, after trimming, so "speed.max" looks up
    ''' "speed"; names compare case-insensitively through UCase and the first match is returned, or
    ''' Nothing if none matches.
    ''' </summary>
    Public Function findVariable(variableName As String) As ClassVar.variableType
        Dim counter As Integer
        Dim breakOut As Boolean
        Dim parts() As String
        parts = Split(variableName, ".")
        variableName = Trim(parts(0))
        counter = 0
        breakOut = False
        Do While counter <= UBound(variables) And breakOut = False
            If UCase(variables(counter).variableName) = UCase(variableName) Then
                Return variables(counter)
            End If
            counter = counter + 1
        Loop
        Return Nothing
    End Function
    ''' <summary>
    ''' Mode 0 returns the sum of squared deviations, mode 1 divides it by n - 1 (sample variance),
    ''' mode 2 takes its square root; for {2, 4, 6} the mean is 4, the sum is 8, mode 1 gives 4 and
    ''' mode 2 gives 2.
    ''' </summary>
    Public Function getSSVSD(ByRef x() As Single, Optional mode As Integer = 0) As Single
        Dim stotal As Single
        Dim ssd As Single
        Dim count As Integer
        Dim ave As Single = 0


        On Error GoTo err_
        For count = 0 To UBound(x)
            stotal += x(count)
        Next
        ave = stotal / (UBound(x) + 1)
        For count = 0 To UBound(x)
            ssd += (ave - x(count)) * (ave - x(count))
        Next
        If mode = 1 Or mode = 2 Then
            ssd /= UBound(x)
            If mode = 2 Then ssd = Math.Sqrt(ssd)
        End If
        Return ssd
err_:
        MsgBox("MathModule3:" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Function
    Public GaussNumArray() As Double
    ''' <summary>
    ''' Fills GaussNumArray(1 .. count) with normally distributed numbers of the given mean and
    ''' standard deviation (Box-Muller); element 0 is not used.
    ''' </summary>
    Public Sub GaussNumDist(mean As Double, sd As Double, count As Integer)
        ' Static keeps one Random for all calls, so repeated calls continue one sequence instead
        ' of creating a fresh generator each time.
        Static generator As New Random
        Dim i As Integer
        Dim u1, u2 As Double
        On Error GoTo err_
        ReDim GaussNumArray(count)
        For i = 1 To count
            ' 1 - NextDouble lies in (0, 1], so the logarithm stays finite.
            u1 = 1.0 - generator.NextDouble()
            u2 = generator.NextDouble()
            ' Box-Muller cosine form; the matching sine value is not used, so each element
            ' consumes two uniform draws.
            GaussNumArray(i) = mean + sd * Math.Sqrt(-2.0 * Math.Log(u1)) * Math.Cos(2.0 * Math.PI * u2)
        Next
        Exit Sub
err_:
        MsgBox("MathModule3:" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub
    ''' <summary>
    ''' Replaces each value in place by (x - mean) / s, with s the sample standard deviation using n
    ''' - 1; {1, 2, 3} has mean 2, squared sum 2, s 1, and becomes {-1, 0, 1}.
    ''' </summary>
    Public Sub convertToZScores(ByRef x() As Double)
        Dim ss As Double
        Dim total As Double
        Dim count As Integer
        Dim ave As Double = 0
        Dim std As Double
        Dim numValues As Integer
        On Error GoTo err_

        For count = 0 To UBound(x)
            total += x(count)
        Next
        numValues = UBound(x) + 1
        ave = total / numValues
        For count = 0 To UBound(x)
            ss += (x(count) - ave) * (x(count) - ave)
        Next
        If numValues > 1 Then std = Math.Sqrt(ss / (numValues - 1))
        For count = 0 To UBound(x)

            ' A single value or all-equal values leave std at 0, and every element is set to 0
            ' instead of being divided.
            If std = 0 Then
                x(count) = 0
            Else
                x(count) = (x(count) - ave) / std
            End If
        Next
        Exit Sub
err_:
        MsgBox("MathModule3:" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub
    ''' <summary>
    ''' Example "-1234567.5" with decLen 2: the sign is noted and stripped, digits are grouped as
    ''' "1,234,567", the decimal becomes ".50", giving "-1,234,567.50"; a decimal part longer than
    ''' decLen is kept whole, not rounded.
    ''' </summary>
    Public Function padComma(stringx As String, Optional decLen As Integer = 2) As String
        Dim resultString As String
        Dim commaString As String
        Dim decString As String
        Dim parts() As String
        Dim valString As String
        Dim isNegative As Boolean
        commaString = ""
        decString = ""
        resultString = ""
        isNegative = False
        On Error GoTo err_
        If Val(stringx) < 0 Then
            isNegative = True
        End If
        ' Strings in exponent form go through CDec first so that splitting on the dot sees plain
        ' digits.
        If Not (InStr(stringx, "E") <= 0) Then
            stringx = CDec(stringx)
        End If
        parts = Split(stringx, ".")
        valString = parts(0)
        If UBound(parts) > 0 Then
            decString = parts(1)
        End If
        If Len(decString) > decLen Then
            decString = "." & decString
        Else
            decString = "." & decString & StrDup(decLen - Len(decString), "0")
        End If
        If isNegative = True Then valString = Mid(valString, 2)

        ' Peels off the three rightmost digits per pass and prepends them, so grouping runs from
        ' the units end.
        Do While Len(valString) > 3
            If Len(commaString) > 0 Then commaString = "," & commaString
            commaString = Mid(valString, Len(valString) - 2, 3) & commaString

            valString = Mid(valString, 1, Len(valString) - 3)
        Loop

        If Len(commaString) > 0 Then commaString = "," & commaString
        commaString = valString & commaString
        resultString = commaString & decString
        If isNegative = True Then resultString = "-" & resultString
        Return resultString
err_:
        MsgBox(Err.Description)
    End Function
    ''' <summary>
    ''' Left-aligns: pads with trailing spaces up to length, or keeps only the first length
    ''' characters if longer.
    ''' </summary>
    Public Function padString(stringx As String, length As Integer) As String
        Dim iLength As Integer
        padString = stringx

        iLength = Len(stringx)
        On Error GoTo err_
        If iLength < length Then
            padString = padString & StrDup(length - iLength, " ")
        ElseIf iLength > length Then
            padString = Mid(stringx, 1, length)
        End If
        Exit Function
err_:
        MsgBox("ModuleCommon2: " + System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Function
    ''' <summary>
    ''' Right-aligns with leading spaces, so ("42", 5) gives "   42"; a longer string is cut to its
    ''' leftmost characters, as in padString.
    ''' </summary>
    Public Function padStringRight(stringx As String, length As Integer) As String
        Dim iLength As Integer
        padStringRight = stringx

        iLength = Len(stringx)
        On Error GoTo err_
        If iLength < length Then
            padStringRight = StrDup(length - iLength, " ") & padStringRight
        ElseIf iLength > length Then
            padStringRight = Mid(stringx, 1, length)
        End If
        Exit Function
err_:
        MsgBox("ModuleCommon2: " + System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Function
    ''' <summary>
    ''' Requires three dash-separated groups, the first being "SS" in any case plus a digit of at
    ''' least 1; in the second and third groups fixed pairs of single digits must add to set totals.
    ''' Val turns non-digits into 0, and any raised error, such as a missing group, shows a message
    ''' and returns False.
    ''' </summary>
    Public Function checkLicense(license As String) As Boolean
        On Error GoTo err_
        Dim parts() As String
        Dim productCode As Short
        Dim u1, u2, l1, l2 As Integer
        parts = Split(license, "-")
        If Not (Len(parts(0)) = 3) Or Not (UBound(parts) = 2) Or Not (UCase(Mid(parts(0), 1, 2)) = "SS") Then
            Return False
        End If
        productCode = Val(Mid(parts(0), 3, 1))
        If productCode < 1 Then
            Return False
        End If
        u1 = Val(Mid(parts(1), 1, 1))
        u2 = Val(Mid(parts(1), 2, 1))
        l1 = Val(Mid(parts(1), 3, 1))
        l2 = Val(Mid(parts(1), 4, 1))
        If Not (u1 + l1 = 7) Or Not (u2 + l2 = 14) Then
            Return False
        End If

        u1 = Val(Mid(parts(2), 1, 1))
        u2 = Val(Mid(parts(2), 2, 1))
        l1 = Val(Mid(parts(2), 3, 1))
        l2 = Val(Mid(parts(2), 4, 1))
        If Not (u1 + u2 = 15) Or Not (l1 + l2 = 11) Then
            Return False
        End If

        Return True
err_:
        MsgBox(Err.Description)
        Return False
    End Function


End Module
