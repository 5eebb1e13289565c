' Formats and filters text fields: tax IDs, SSNs, phone numbers, zip codes, dates, amounts and
' product keys, plus character stripping against fixed lists, quote swapping and alphanumeric
' incrementing. Most functions stand alone; GetFormattedTaxId relies on GetLeft and GetLeft2,
' FormatIrsAmount on FormatStringToFormattedNumberString, and IncString on IncChr. The short
' Format functions append a separator only at one exact length, so calling them on growing text
' adds each separator once. Functions that read Length or loop over characters throw on Nothing,
' while those using Len or the VB Replace function tolerate it.
Imports System.Text.RegularExpressions
Imports System.Text
Imports Microsoft.VisualBasic.CompareMethod

Public Module StringUtil

    ''' <summary>
    ''' SingleQuotes and Apostrophe hold the same character, so either can be used.
    ''' </summary>
    Public Const DoubleQuotes As String = """"
    Public Const SingleQuotes As String = "'"
    Public Const Apostrophe As String = "'"

    ''' <summary>
    ''' Returns the first nine characters of the hyphen-free input, regrouped as 3-2-4 for an SSN or
    ''' 2-7 otherwise, when they parse as a whole number.
    ''' </summary>
    Public Function GetFormattedTaxId(taxId As String, isTaxIdSsn As Boolean) As String
        Dim strResult As String = String.Empty
        ' Nine digits always fit in Int32, so the TryParse below succeeds for any all-digit value
        ' here.
        Dim strTin As String = StringUtil.GetLeft((If(taxId, String.Empty)).Replace("-", ""), 9)
        Dim num As Integer

        If Int32.TryParse(strTin, num) = True Then
            If strTin.Length < 9 Then 'less than 9 digits of whatever type we throw it back as is
                strResult = strTin
            Else
                If isTaxIdSsn Then
                    ' Inserts shift later positions, so the second hyphen goes at 6: 123456789
                    ' becomes 123-456789, then 123-45-6789.
                    strResult = strTin.Insert(3, "-").Insert(6, "-")
                Else
                    ' For an EIN, 123456789 becomes 12-3456789.
                    strResult = strTin.Insert(2, "-")
                End If
            End If
        Else

            ' Text that is not a number comes back exactly as given, hyphens included; numeric
            ' text that Int32 rejects, such as 12.5, and empty or Nothing input yield an empty
            ' string.
            If Not String.IsNullOrEmpty(taxId) AndAlso Not IsNumeric(strTin) Then
                strResult = taxId
            End If
        End If

        Return strResult

    End Function

	Public Function FormatStringToFormattedNumberString(numberToFormat As String, stringFormat As String) As String
		Dim stringResult As String
		Dim value As Decimal
		' Parses with the current culture's default number rules, so 1,234.5 is accepted; text
		' that fails comes back unchanged rather than raising.
		If Decimal.TryParse(numberToFormat, value) Then
			stringResult = value.ToString(stringFormat)
		Else
			stringResult = numberToFormat
		End If
		Return stringResult
	End Function

    Public Function GetRight(value As String, length As Integer) As String
        Dim result As String = ""

        ' A length of 0 or 1 yields an empty string; a length longer than the value throws.
        If length > 1 Then
            result = value.Substring(value.Length - length)
        End If

        Return result

    End Function

    Public Function GetLeft2(value As String, length As Integer) As String
        ' Clamps to the string's length so asking for more than is there returns the whole string;
        ' a negative length still throws.
        If length > value.Length Then
            length = value.Length
        End If

        Return value.Substring(0, length)
    End Function

    Public Function GetLeft(value As Object, length As Integer) As String
        Dim result As String
        Dim stringValue As String

        ' Only a Double or a String is read; any other type, such as an Integer, fails the
        ' TryCast, so GetLeft(42, 2) returns an empty string.
        If TypeOf value Is Double Then
            stringValue = value.ToString()
        Else
            stringValue = TryCast(value, String)
        End If

        If IsNothing(stringValue) Then
            result = String.Empty
        Else
            result = GetLeft2(stringValue, length)
        End If

        Return result
    End Function

	Public Function ConvertPhoneFormat(strIn As String) As String
		Dim strOut As String = String.Empty
		' Only hyphens and parentheses are removed; spaces remain and count toward the length
		' tests below.
		Dim charList() As Char = "-()".ToCharArray()
		Dim sb As New System.Text.StringBuilder()
		For Each item As Char In strIn
			If Array.IndexOf(charList, item) = -1 Then
				sb.Append(item)
			End If
		Next item
		strIn = sb.ToString()

		' Ten characters give 555-123-4567; longer input puts the remainder after x, so
		' 5551234567890 gives 555-123-4567 x 890, and shorter input gives an empty string.
		If strIn.Length = 10 Then
			strOut = strIn.Substring(0, 3) & "-" & strIn.Substring(3, 3) & "-" & strIn.Substring(6, 4)
		ElseIf strIn.Length > 10 Then
			strOut = strIn.Substring(0, 3) & "-" & strIn.Substring(3, 3) & "-" & strIn.Substring(6, 4) & " x " & strIn.Substring(10)
		End If

		Return strOut
	End Function


	Public Function FormatPhone(strIn As String) As String

        ' 555 becomes 555- and 555-123 becomes 555-123-, matching the lengths reached once each
        ' group and its hyphen are typed.
        If strIn.Length = 3 Then
            strIn = strIn & "-"
        ElseIf strIn.Length = 7 Then
            strIn = strIn & "-"
        End If

        Return strIn
    End Function

    Public Function FormatZipCode(strIn As String) As String
        ' 12345 becomes 12345-, ready for the four-digit extension.
        If strIn.Length = 5 Then
            strIn = strIn & "-"
        End If

        Return strIn
    End Function

    Public Function FormatDate(strIn As String) As String
        ' 12 becomes 12/ and 12/31 becomes 12/31/.
        If strIn.Length = 2 Then
            strIn = strIn & "/"
        ElseIf strIn.Length = 5 Then
            strIn = strIn & "/"
        End If

        Return strIn
    End Function

    Public Function FormatSsn(strIn As String) As String
        ' 123 becomes 123- and 123-45 becomes 123-45-.
        If strIn.Length = 3 Then
            strIn = strIn & "-"
        ElseIf strIn.Length = 6 Then
            strIn = strIn & "-"
        End If

        Return strIn
    End Function

    Public Function CorrectFormatSsn(strIn As String) As String
        Dim strout As String = strIn
        Dim strNewChar As String = "-"
        Dim strOldChar As String = ""
        CorrectFormatSsn = strIn

        If Len(strIn) = 0 Then
            Exit Function
        End If

        ' Only one separator kind is replaced: slashes take priority, so 123.45.6789 becomes
        ' 123-45-6789 only when no slash is present.
        If InStr(strIn, "/") > 0 Then
            strOldChar = "/"
            strout = Replace(strIn, strOldChar, strNewChar)
        ElseIf InStr(strIn, ".") > 0 Then
            strOldChar = "."
            strout = Replace(strIn, strOldChar, strNewChar)
        End If

        CorrectFormatSsn = strout
    End Function

    Public Function FormatFedId(strIn As String) As String
        ' 12 becomes 12- to start the seven-digit part of the number.
        If strIn.Length = 2 Then
            strIn = strIn & "-"
        End If

        Return strIn
    End Function

    Public Function FormatIrsAmount(strIn As String) As String
        ' The pattern drops grouping and forces two decimals, so 1,234.5 becomes 1234.50 and -3
        ' becomes -3.00.
        strIn = FormatStringToFormattedNumberString(strIn, "#########0.00")
        Return strIn
    End Function
    ''' <summary>
    ''' AlphaNumeric Only // Only Numbers 0 to 9 and alphabets A to Z accepted
    ''' This is used as an 'Alphanumeric Only filter'  
    ''' </summary>
    ''' <param name="strIn"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function AlphaNumericOnly(strIn As String) As String

        ' The ranges are ASCII only, so accented letters and spaces are removed too.
        Dim strp As String = "[^0-9a-zA-Z]"
        Return System.Text.RegularExpressions.Regex.Replace(strIn, strp, "")

    End Function

    Public Function FormatProductKey(ByRef strIn As String) As String

        Dim strOut As String = String.Empty

        ' Groups into fours: ABCD1234XYZ gives ABCD 1234 XYZ, ABCDE gives ABCD E, and four or
        ' fewer characters return unchanged; blank input gives an empty string.
        If Not String.IsNullOrWhiteSpace(strIn) Then
            If strIn.Length >= 9 Then
                strOut = strIn.Substring(0, 4) & " " & strIn.Substring(4, 4) & " " + strIn.Substring(8, strIn.Length - 8)
            ElseIf strIn.Length >= 5 Then
                strOut = strIn.Substring(0, 4) & " " & strIn.Substring(4, strIn.Length - 4)
            Else
                strOut = strIn.Substring(0, strIn.Length)
            End If

        End If
        Return strOut
    End Function

    Public Function ShowFedId(strIn As String) As String
        ' Takes the first two and last seven characters, so 123456789 gives 12-3456789; input
        ' shorter than seven characters throws.
        Return strIn.Substring(0, 2) & "-" & strIn.Substring(strIn.Length - 7, 7)
    End Function

    Public Function ShowSsn(strIn As String) As String
        ' Reads positions 0-2, 3-4 and the final four characters of an unformatted value, so
        ' 123456789 gives 123-45-6789; characters between position 5 and the last four are
        ' dropped.
        Return strIn.Substring(0, 3) & "-" & strIn.Substring(3, 2) & "-" & strIn.Substring(strIn.Length - 4, 4)
    End Function

    ''' <summary>
    ''' Removes characters that are not accepted in IRS file level metadata.
    ''' </summary>
    ''' <param name="text"></param>
    ''' <returns>Ampersands are kept for file level metadata.</returns>
    ''' <remarks>Do not remove ampersands from file names or file uploads will be rejected by IRS</remarks>
    Public Function TrimCharIrs(ByVal text As String) As String
        ' List the characters that you want to strip.
        ' We trim all these characters!
        Dim removeChars() As Char = "\/:*?""<>|@!$%^=+~`[]{};()_".ToCharArray()

        ' Hyphens, periods, commas, apostrophes, spaces, # and & pass through this filter.
        Dim sb As New System.Text.StringBuilder()
        For Each item As Char In text
            If Array.IndexOf(removeChars, item) = -1 Then
                sb.Append(item)
            End If
        Next item
        text = sb.ToString()
        Return text
    End Function

    ''' <summary>
    ''' SSA character rules. ( ) & / and , not allowed in file path or level metadata.
    ''' ;, and space not allowed in file level metadata.
    ''' </summary>
    ''' <param name="text"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function TrimCharSsa(text As String) As String
        ' List the characters that you want to strip.
        ' We trim all these characters!
        Dim removeChars() As Char = "\/:*?""<>|@!$%^=+~`[]{};&()_,".ToCharArray()

        ' Compared with TrimCharIrs this list also removes & and commas; hyphens, periods,
        ' apostrophes, spaces and # are kept.
        Dim sb As New System.Text.StringBuilder()
        For Each item As Char In text
            If Array.IndexOf(removeChars, item) = -1 Then
                sb.Append(item)
            End If
        Next item
        text = sb.ToString()
        Return text
    End Function

    Public Function TrimChar(text As String) As String
        ' List the characters that you want to strip.
        ' We trim all these characters!
        Dim removeChars() As Char = "$<>?|*:~`!@%^({[)}]+=;#_".ToCharArray()

        ' Keeps &, hyphens, periods, commas, apostrophes, double quotes, slashes, backslashes and
        ' spaces.
        Dim sb As New System.Text.StringBuilder()
        For Each item As Char In text
            If Array.IndexOf(removeChars, item) = -1 Then
                sb.Append(item)
            End If
        Next item
        text = sb.ToString()
        Return text
    End Function

    Public Function TrimEFile(text As String) As String
        ' List the characters that you want to strip.
        ' We trim all these characters!
        Dim removeChars() As Char = "$< >?|'*:,~`!@%^({[)}]-+=;".ToCharArray()

        ' The list includes a space, so spaces are removed here as well as apostrophes, commas and
        ' hyphens; periods, &, #, underscores, slashes and double quotes are kept.
        Dim sb As New System.Text.StringBuilder()
        For Each item As Char In text
            If Array.IndexOf(removeChars, item) = -1 Then
                sb.Append(item)
            End If
        Next item
        text = sb.ToString()
        Return text
    End Function

    Public Function TrimComma(text As String) As String
        Dim CommaChar As String = ","
        ' 1,234 becomes 1234.
        Return Replace(text, CommaChar, "")
    End Function

    Public Function TrimSymbol(text As String) As String
        ' List the characters that you want to strip.
        ' We trim all these characters!
        Dim removeChars() As Char = "$<>?|'*:,~`!@%^({[)}]-+=;#&_\/.".ToCharArray()

        ' Leaves letters, digits, spaces and double quotes; all the listed punctuation, including
        ' hyphens, periods and slashes, goes.
        Dim sb As New System.Text.StringBuilder()
        For Each item As Char In text
            If Array.IndexOf(removeChars, item) = -1 Then
                sb.Append(item)
            End If
        Next item
        text = sb.ToString()
        Return text
    End Function

    Public Function TrimSymbolKeepAmpersand(text As String) As String
        ' List the characters that you want to strip.
        ' We trim all these characters!
        Dim removeChars() As Char = "$<>?|*:,~`!@%^({[)}]-+=;#_\/.".ToCharArray()

        ' Differs from TrimSymbol by keeping both & and the apostrophe, since neither is in this
        ' list.
        Dim sb As New System.Text.StringBuilder()
        For Each item As Char In text
            If Array.IndexOf(removeChars, item) = -1 Then
                sb.Append(item)
            End If
        Next item
        text = sb.ToString()
        Return text
    End Function

    Public Function TrimSymbolKeepHyphen(text As String) As String
        ' List the characters that you want to strip.
        ' We trim all these characters!
        Dim removeChars() As Char = "$<>?|'*:,~`!@%^({[)}]+=;#&_\/.".ToCharArray()

        ' Differs from TrimSymbol only by keeping hyphens, so 123-45.6789 gives 123-456789.
        Dim sb As New System.Text.StringBuilder()
        For Each item As Char In text
            If Array.IndexOf(removeChars, item) = -1 Then
                sb.Append(item)
            End If
        Next item
        text = sb.ToString()
        Return text
    End Function

    Public Function DoubleQuote(text As String) As String
        Dim strOldChar As String = "'"
        Dim strNewChar As String = "" + Chr(34) + ""
        Dim strReplace As String = text

        ' Len treats Nothing as zero, so empty or Nothing input comes back as it was; otherwise
        ' every apostrophe becomes a double quote, as O'Neil to O"Neil.
        If Len(text) = 0 Then
            DoubleQuote = text
        Else
            strReplace = Replace(text, strOldChar, strNewChar)
            DoubleQuote = strReplace
        End If
    End Function

    Public Function SingleQuote(text As String) As String
        Dim strOldChar As String = "" + Chr(34) + ""
        Dim strNewChar As String = "'"
        Dim strReplace As String = text

        ' Reverses DoubleQuote: each double quote becomes an apostrophe, with empty or Nothing
        ' returned unchanged.
        If Len(text) = 0 Then
            SingleQuote = text
        Else
            strReplace = Replace(text, strOldChar, strNewChar)
            SingleQuote = strReplace
        End If
    End Function

    Public Function ResetSsn(text As String) As String
        Dim strNewChar As String = ""
        Dim strOldChar As String = "-"
        Dim strReplace As String = text

        ' Removes every hyphen, so 123-45-6789 becomes 123456789.
        If Len(text) = 0 Then
            ResetSsn = text
        Else
            strReplace = Replace(text, strOldChar, strNewChar)
            ResetSsn = strReplace
        End If
    End Function

    ''' <summary>
    ''' Adds one to the rightmost character with carry, so a9 gives b0, az gives ba, and 99 gives
    ''' 100. Because inString is ByRef, the caller's variable is left holding only the part not
    ''' reached by the carry: "ab" gives "ac" and leaves "a", while "a9" leaves "".
    ''' </summary>
    Public Function IncString(ByRef inString As String) As String
        Dim IncInstance As Boolean
        Dim scratchChar As String
        Dim outString As String
        outString = ""
        IncInstance = True
        ' Walks leftward only while a carry is pending; a non-alphanumeric character maps to an
        ' empty string with no carry, so it is dropped and the loop stops.
        Do While (IncInstance And (Len(inString) > 0))
            scratchChar = Right(inString, 1)
            inString = Left(inString, Len(inString) - 1)
            outString = IncChr(scratchChar, IncInstance) + outString
        Loop
        If IncInstance Then
            ' A carry past the leftmost character always prefixes 1, even for letters, so zz gives
            ' 1aa.
            outString = "1" + outString
        Else
            outString = inString + outString
        End If
        IncString = outString
    End Function

    ''' <summary>
    ''' Steps one character within its own range, wrapping 9 to 0, z to a and Z to A and setting
    ''' bRollOver to request a carry; bRollOver is cleared first so every other path reports no
    ''' carry.
    ''' </summary>
    Private Function IncChr(ByRef inChr As String, ByRef bRollOver As Boolean) As String
        bRollOver = False
        If (inChr >= "0") And (inChr <= "9") Then
            If inChr < "9" Then
                IncChr = Chr(Asc(inChr) + 1)
            Else
                IncChr = "0"
                bRollOver = True
            End If
        Else
            If (inChr >= "a") And (inChr <= "z") Then
                If inChr < "z" Then
                    IncChr = Chr(Asc(inChr) + 1)
                Else
                    IncChr = "a"
                    bRollOver = True
                End If
            Else
                If (inChr >= "A") And (inChr <= "Z") Then
                    If inChr < "Z" Then
                        IncChr = Chr(Asc(inChr) + 1)
                    Else
                        IncChr = "A"
                        bRollOver = True
                    End If
                Else
                    IncChr = ""
                End If
            End If
        End If
    End Function

    Public Function Parse(param1 As String, param2 As String) As String
        Return String.Empty
    End Function

    Public Function ParseDecimal(s As String) As Decimal?
        Dim d As Decimal

        ' Returns a null Decimal on failure, so abc gives Nothing while 1,234.5 gives 1234.5.
        If Decimal.TryParse(s, d) Then
            Return d
        End If

        Return Nothing
    End Function

    Public Function ValueOrNull(strIn As String) As String
        Dim strOut As String
        Dim strNewChar As String = "Null"

        ' Nothing compares equal to an empty string, so it also yields the literal text Null; only
        ' the exact forms 0 and 0.00 are treated as zero, not 00 or 0.0.
        If strIn = "" Then
            strOut = strNewChar
        ElseIf strIn = "0" Then
            strOut = strNewChar
        ElseIf strIn = "0.00" Then
            strOut = strNewChar
        Else
            ' Other values lose their commas, so 1,000 becomes 1000.
            strOut = Replace(strIn, ",", "")
        End If

        Return strOut
    End Function

    Public Function RemoveDupSpaces(text As String) As String
        ' Any run of two or more whitespace characters, tabs and newlines included, collapses to
        ' one space; a single tab is left as it is.
        Return Regex.Replace(text, "\s{2,}", " ")
    End Function

    ''' <summary>
    ''' A module field is one value shared by every caller in the process.
    ''' </summary>
    Public RetVar As MsgBoxResult

End Module
