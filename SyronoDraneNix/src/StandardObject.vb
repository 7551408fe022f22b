''' <summary>
''' Shared string, date, number and key helpers that lean on one another. The date formatter and
''' parser both ask GetDateFormat for the system's day/month order and era, and they turn month
''' numbers into names through arrays built by ArrayString. Years are brought back to Gregorian by
''' Year2000 and shifted by 543 for the Thai-era (BBBB) formats. Text-to-number conversion goes
''' through StrVal2, which rounds with FixNumber2, and FixNumber2 parses its own formatted text back
''' through StrVal. The class has no fields, so results depend only on the arguments plus the
''' current culture, today's date and the environment.
''' </summary>
Public Class StandardObject
    ''' <summary>
    ''' Format codes for FormatTDate and the values GetDateFormat returns as a plain Integer; in the
    ''' names YYYY is a Gregorian year, BBBB a year with 543 added, and M/MM/MMM a number, short
    ''' name or full name for the month.
    ''' </summary>
    Public Enum CTDateType
        VS4Detect = 0
        VS4MDYYYY = 1
        VS4DMYYYY = 2
        VS4MDBBBB = 3
        VS4DMBBBB = 4
        VS4YYYYMD = 5
        VS4BBBBMD = 6
        VS4DMMBBBB = 7
        VS4DMMMBBBB = 8
        VS4DMMYYYY = 9
        VS4DMMMYYYY = 10
        VS4YYYY_MM_DD = 11
        VS4MMMD_YYYY = 12
        VS4MMMYYYY = 13
        ''' <summary>
        ''' Alias with the same value as VS4DMYYYY (2), so Select Case treats the two as one format.
        ''' </summary>
        DDMMYYYY = VS4DMYYYY
    End Enum
    ''' <summary>
    ''' Packs up to 30 strings into an array, skipping every empty optional argument, so
    ''' ArrayString("a", "", "c") gives {"a", "c"}. i1 is always kept even when empty, which is why
    ''' GETMonthTextArray passes "" first so that month n sits at index n.
    ''' </summary>
    Public Function ArrayString(ByVal i1 As String, Optional ByVal i2 As String = "", Optional ByVal i3 As String = "", Optional ByVal i4 As String = "", Optional ByVal i5 As String = "", Optional ByVal i6 As String = "", Optional ByVal i7 As String = "", Optional ByVal i8 As String = "", Optional ByVal i9 As String = "", Optional ByVal i10 As String = "", Optional ByVal i11 As String = "", Optional ByVal i12 As String = "", Optional ByVal i13 As String = "", Optional ByVal i14 As String = "", Optional ByVal i15 As String = "", Optional ByVal i16 As String = "", Optional ByVal i17 As String = "", Optional ByVal i18 As String = "", Optional ByVal i19 As String = "", Optional ByVal i20 As String = "", Optional ByVal i21 As String = "", Optional ByVal i22 As String = "", Optional ByVal i23 As String = "", Optional ByVal i24 As String = "", Optional ByVal i25 As String = "", Optional ByVal i26 As String = "", Optional ByVal i27 As String = "", Optional ByVal i28 As String = "", Optional ByVal i29 As String = "", Optional ByVal i30 As String = "") As String()
        'ถ้าจะขยายเพื่อรับค่า Param เพิ่มขึ้นเพื่อรับ parameter แบบไม่จำกัดจำนวน ให้เพิ่มค่า Normal Text ต่อท้าย ; ไปปกติ
        Dim iText As String = ""
        ' Separator for the reverse walk; it becomes ";;" once iText holds anything and stays that
        ' way, so the first non-empty value found gets no leading separator.
        Dim t As String
        t = ""
        ' Walks from i30 down to i2, prepending each non-empty value, so the final order matches
        ' argument order.
        If "" & i30 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i30 & t & iText
        End If
        If "" & i29 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i29 & t & iText
        End If
        If "" & i28 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i28 & t & iText
        End If
        If "" & i27 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i27 & t & iText
        End If
        If "" & i26 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i26 & t & iText
        End If
        If "" & i25 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i25 & t & iText
        End If
        If "" & i24 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i24 & t & iText
        End If
        If "" & i23 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i23 & t & iText
        End If
        If "" & i22 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i22 & t & iText
        End If
        If "" & i21 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i21 & t & iText
        End If
        If "" & i20 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i20 & t & iText
        End If
        If "" & i19 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i19 & t & iText
        End If
        If "" & i18 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i18 & t & iText
        End If
        If "" & i17 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i17 & t & iText
        End If
        If "" & i16 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i16 & t & iText
        End If
        If "" & i15 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i15 & t & iText
        End If
        If "" & i14 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i14 & t & iText
        End If
        If "" & i13 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i13 & t & iText
        End If
        If "" & i12 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i12 & t & iText
        End If
        If "" & i11 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i11 & t & iText
        End If
        If "" & i10 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i10 & t & iText
        End If
        If "" & i9 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i9 & t & iText
        End If
        If "" & i8 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i8 & t & iText
        End If
        If "" & i7 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i7 & t & iText
        End If
        If "" & i6 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i6 & t & iText
        End If
        If "" & i5 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i5 & t & iText
        End If
        If "" & i4 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i4 & t & iText
        End If
        If "" & i3 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i3 & t & iText
        End If
        If "" & i2 <> "" Then
            If iText <> "" Then t = ";;"
            iText = i2 & t & iText
        End If
        ' i1 is joined with a separator only when a later value exists, otherwise it stands alone.
        If "" & iText <> "" Then
            iText = i1 & ";;" & iText
        Else
            iText = "" & i1
        End If
        ' Splits on ";;", so a value that itself contains ";;" comes back as several elements.
        Return Split(iText, ";;")
    End Function
    ''' <summary>
    ''' Returns the MD5 digest of the text as 32 lowercase hex characters.
    ''' </summary>
    Public Function CalculateMD5(ByVal strString As String) As String
        Dim ue As New System.Text.ASCIIEncoding
        Dim BinData As Byte()
        Dim BinOutput As Byte()

        ' ASCIIEncoding turns any character above 127 into '?', so different non-ASCII strings can
        ' give the same hash.
        BinData = ue.GetBytes(strString)

        Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        BinOutput = md5.ComputeHash(BinData)


        Dim output As String = ""

        For Each bin As Byte In BinOutput

            ' "x2" writes each byte as two lowercase hex digits, with a leading zero below 16.
            output += bin.ToString("x2")
        Next
        Return output

    End Function
    ''' <summary>
    ''' Parses slash-separated date text into a Date, reading the day/month order from
    ''' GetDateFormat, then rebuilding the text as "MonthName/day/year" so CDate never has to guess
    ''' the order. Empty text gives the blank-date sentinel.
    ''' </summary>
    Public Function CTDATE(ByVal iText As String) As Date
        Dim DateArray() As Integer
        Dim tTotal As Long
        Dim iStr As String
        Dim iMonthStr As String
        Dim iStart, iSlash As Integer
        Dim tArrayMonth() As String
        ' Short English month names, index 1 = "Jan"; index 0 is the empty placeholder.
        tArrayMonth = Me.GETMonthTextArray(False, False)
        Dim iFormat As Integer

        iFormat = GetDateFormat()
        iStr = iText
        iStart = 1
        tTotal = 0
        ' Start with two zeroed slots, so any part the input lacks stays 0.
        ReDim DateArray(1)
        DateArray(0) = 0
        DateArray(1) = 0
        ' Each pass takes the text up to the next "/" (or to the end) and grows the array by one,
        ' leaving one spare zeroed slot after the last part read; "15/3" therefore has
        ' DateArray(2) = 0 as its year.
        Do While (Len(iStr) > 0 And iStart <= Len(iStr))
            tTotal += 1
            iSlash = InStr(iStart, iStr, "/")
            If iSlash = 0 Then iSlash = Len(iStr) + 1
            ReDim Preserve DateArray(tTotal)
            ' Val reads only the leading number, so "15a" gives 15 and a non-numeric part gives 0.
            DateArray(tTotal - 1) = Val("" & Mid(iStr, iStart, iSlash - iStart))
            iStart = iSlash + 1
        Loop
        If tTotal > 0 Then
            ' Day-first system: the second part is the month. "15/3/2024" becomes "Mar/15/2024"
            ' before CDate.
            If iFormat = CTDateType.VS4DMYYYY Or iFormat = CTDateType.VS4DMBBBB Then
                If CInt(Val("0" & DateArray(1))) >= 1 And CInt(Val("0" & DateArray(1))) <= 12 Then
                    iMonthStr = tArrayMonth(CInt(Val("0" & DateArray(1))))
                Else
                    ' A month outside 1..12 is passed to CDate as "0".
                    iMonthStr = "0"
                End If
                Return CDate(iMonthStr & "/" & DateArray(0) & "/" & DateArray(2))
            Else
                ' Month-first system: the first part is the month, so "3/15/2024" also becomes
                ' "Mar/15/2024".
                If CInt(Val("0" & DateArray(0))) >= 1 And CInt(Val("0" & DateArray(0))) <= 12 Then
                    iMonthStr = tArrayMonth(CInt(Val("0" & DateArray(0))))
                Else
                    iMonthStr = "0"
                End If
                Return CDate(iMonthStr & "/" & DateArray(1) & "/" & DateArray(2))
            End If
        Else
            Return GETBlankDate()
        End If
    End Function
    ''' <summary>
    ''' XOR with the same key undoes itself, so decryption reuses EncryptBS; empty input
    ''' short-circuits to "".
    ''' </summary>
    Public Function DecryptBS(ByVal EncryptedTextInput As String, ByVal PassWord As String) As String
        'ถอดรหัสผ่าน Encrypt ให้กลับเป็นรหัสเดิม (ทำไว้เผื่อถำต้องการ ถอดแบบแยกทิศทาง)
        If EncryptedTextInput <> "" Then
            DecryptBS = EncryptBS(EncryptedTextInput, PassWord)
        Else
            DecryptBS = ""
        End If
    End Function
    ''' <summary>
    ''' XORs each character code with a character of the password, cycling through the password.
    ''' Applying it twice with the same password restores the input.
    ''' </summary>
    Public Function EncryptBS(ByVal StringInput As String, ByVal PassWord As String) As String
        'Encrypt Scrable

        Dim iOut As String
        Dim j As Integer, k As Integer, l As Integer
        Dim lPassLen As Long
        Dim lInputLen As Integer

        iOut = ""

        If StringInput <> "" Then
            '   initialize vital key variables
            lPassLen = Len(PassWord)

            ' Loop starts at position 1 because Mid is 1-based.
            k = 1
            lInputLen = Len(StringInput)
            '   begin the Encryptomatic loop
            For l = k To lInputLen
                '       grab an IntroChr from the key
                j = Asc(Mid(PassWord, (l Mod lPassLen) - lPassLen * (l Mod lPassLen = 0), 1))
                '       produce an encrypted character
                iOut = iOut & Chr(Asc(Mid(StringInput, l, 1)) Xor j)    '/\ combine the Intro character with our character
            Next l
        End If

        EncryptBS = iOut

    End Function
    ''' <summary>
    ''' ISO-style year-month-day with a four-digit Gregorian year, e.g. "2024-03-05".
    ''' </summary>
    Public Function FormatEnglish(ByVal InDate As Date) As String
        Return FormatTDate(InDate, CTDateType.VS4YYYY_MM_DD)
    End Function
    ''' <summary>
    ''' Builds date text for the chosen CTDateType. VS4Detect is replaced with the system's own
    ''' format. ZeroLeader pads day and month to two digits, and ShortYear keeps only the last two
    ''' year digits. For 5 Mar 2024, VS4DMBBBB with ZeroLeader gives "05/03/2567", and adding
    ''' ShortYear gives "05/03/67".
    ''' </summary>
    Public Function FormatTDate(ByVal InDate As Date, Optional ByVal OutputDateFormat As CTDateType = CTDateType.VS4Detect, Optional ByVal ZeroLeader As Boolean = False, Optional ByVal ShortYear As Boolean = False) As String
        Dim DefaultFormat As Integer
        Dim iYear As Integer

        DefaultFormat = GetDateFormat()
        If OutputDateFormat = CTDateType.VS4Detect Then OutputDateFormat = GetDateFormat()
        'เปลี่ยนจาก vs4Detect เพื่อให้เรียกใช้ Function ซ้ำๆเพื่อลดความยุ่งยาก dialog ที่จะตรวจวันที่ของระบบ

        If ShortYear = True Then
            iYear = 2
        Else
            iYear = 4
        End If
        Select Case OutputDateFormat
            Case CTDateType.VS4MDYYYY
                If ZeroLeader = True Then
                    Return Right("00" & Month(InDate), 2) & "/" & Right("00" & Day(InDate), 2) & "/" & Right("0000" & Year2000(InDate), iYear)
                Else
                    Return Month(InDate) & "/" & Day(InDate) & "/" & Right("0000" & Year2000(InDate), iYear)
                End If
            Case CTDateType.VS4DMYYYY
                If ZeroLeader = True Then
                    Return Right("00" & Day(InDate), 2) & "/" & Right("00" & Month(InDate), 2) & "/" & Right("0000" & Year2000(InDate), iYear)
                Else
                    Return Day(InDate) & "/" & Month(InDate) & "/" & Right("0000" & Year2000(InDate), iYear)
                End If
            Case CTDateType.VS4MDBBBB
                If ZeroLeader = True Then
                    ' + binds tighter than &, so 543 is added to the Gregorian year before it is
                    ' padded and cut.
                    Return Right("00" & Month(InDate), 2) & "/" & Right("00" & Day(InDate), 2) & "/" & Right("0000" & Year2000(InDate) + 543, iYear)
                Else
                    Return Month(InDate) & "/" & Day(InDate) & "/" & Right("0000" & Year2000(InDate) + 543, iYear)
                End If
            Case CTDateType.VS4DMBBBB
                If ZeroLeader = True Then
                    Return Right("00" & Day(InDate), 2) & "/" & Right("00" & Month(InDate), 2) & "/" & Right("0000" & Year2000(InDate) + 543, iYear)
                Else
                    Return Day(InDate) & "/" & Month(InDate) & "/" & Right("0000" & Year2000(InDate) + 543, iYear)
                End If
            Case CTDateType.VS4YYYYMD
                ' Compact sortable form such as "20240305"; ZeroLeader and ShortYear are not used
                ' here.
                Return Right("0000" & Year2000(InDate), 4) & Right("00" & Month(InDate), 2) & Right("00" & Day(InDate), 2)
            Case CTDateType.VS4BBBBMD
                Return Right("0000" & Year2000(InDate) + 543, 4) & Right("00" & Month(InDate), 2) & Right("00" & Day(InDate), 2)
            Case CTDateType.VS4DMMBBBB
                If ZeroLeader = True Then
                    ' MonthText with UseThai=True gives the Thai short month name, e.g.
                    ' "5-มี.ค.-2567".
                    Return Right("00" & Day(InDate), 2) & "-" & MonthText(Month(InDate), False, True) & "-" & Right("0000" & Year2000(InDate) + 543, iYear)
                Else
                    Return Day(InDate) & "-" & MonthText(Month(InDate), False, True) & "-" & Right("0000" & Year2000(InDate) + 543, iYear)
                End If
            Case CTDateType.VS4DMMMBBBB
                If ZeroLeader = True Then
                    Return Right("00" & Day(InDate), 2) & " " & MonthText(Month(InDate), True, True) & " " & Right("0000" & Year2000(InDate) + 543, iYear)
                Else
                    Return Day(InDate) & " " & MonthText(Month(InDate), True, True) & " " & Right("0000" & Year2000(InDate) + 543, iYear)
                End If
            Case CTDateType.VS4DMMYYYY
                If ZeroLeader = True Then
                    ' English short name with a dash, e.g. "5-Mar-2024".
                    Return Right("00" & Day(InDate), 2) & "-" & MonthText(Month(InDate), False, False) & "-" & Right("0000" & Year2000(InDate), iYear)
                Else
                    Return Day(InDate) & "-" & MonthText(Month(InDate), False, False) & "-" & Right("0000" & Year2000(InDate), iYear)
                End If
            Case CTDateType.VS4DMMMYYYY
                If ZeroLeader = True Then
                    Return Right("00" & Day(InDate), 2) & " " & MonthText(Month(InDate), True, False) & " " & Right("0000" & Year2000(InDate), iYear)
                Else
                    Return Day(InDate) & " " & MonthText(Month(InDate), True, False) & " " & Right("0000" & Year2000(InDate), iYear)
                End If
            Case CTDateType.VS4YYYY_MM_DD
                ' Month and day are always padded here; ShortYear still shortens the year, giving
                ' "24-03-05".
                Return Right("0000" & Year2000(InDate), iYear) & "-" & Right("00" & Month(InDate), 2) & "-" & Right("00" & Day(InDate), 2)
            Case CTDateType.VS4MMMD_YYYY
                If ZeroLeader = True Then
                    ' US long form, e.g. "March 5, 2024" or, with ZeroLeader, "March 05, 2024".
                    Return MonthText(Month(InDate), True, False) & " " & Right("00" & Day(InDate), 2) & ", " & Right("0000" & Year2000(InDate), iYear)
                Else
                    Return MonthText(Month(InDate), True, False) & " " & Day(InDate) & ", " & Right("0000" & Year2000(InDate), iYear)
                End If
            Case CTDateType.VS4MMMYYYY
                If ZeroLeader = True Then
                    Return MonthText(Month(InDate), True, False) & " " & Right("0000" & Year2000(InDate), iYear)
                Else
                    Return MonthText(Month(InDate), True, False) & " " & Right("0000" & Year2000(InDate), iYear)
                End If
            ' Any unknown code falls back to day/month/Gregorian year.
            Case Else
                If ZeroLeader = True Then
                    Return Right("00" & Day(InDate), 2) & "/" & Right("00" & Month(InDate), 2) & "/" & Right("0000" & Year2000(InDate), iYear)
                Else
                    Return Day(InDate) & "/" & Month(InDate) & "/" & Right("0000" & Year2000(InDate), iYear)
                End If
        End Select
    End Function
    ''' <summary>
    ''' Gregorian year with unpadded month and day, e.g. 5 Mar 2024 gives "2024-3-5", whatever the
    ''' system era.
    ''' </summary>
    Public Function FormatQueryDate(ByVal InDate As Date) As String
        'วันที่สำหรับ SQL แบบ yyyy-M-d
        Return Year2000(InDate) & "-" & Month(InDate) & "-" & Day(InDate)
    End Function
    Public Function FormatHour(ByVal InDate As Date, ByVal ShowSecond As Boolean) As String
        If ShowSecond Then Return FormatTimeFull(InDate)
        Return FormatTime(InDate)
    End Function
    Public Function FormatTDateEnglishFull(ByVal InDate As Date) As String
        Return FormatTDate(InDate, CTDateType.VS4MMMD_YYYY)
    End Function
    Public Function FormatTDateEnglishShort(ByVal InDate As Date) As String
        Return FormatTDate(InDate, CTDateType.VS4DMMYYYY)
    End Function
    ''' <summary>
    ''' Hour is not padded and minutes are, e.g. 9:05.
    ''' </summary>
    Public Function FormatTime(ByVal InDate As Date) As String
        Return Hour(InDate) & ":" & Right("0" & Minute(InDate), 2)
    End Function
    Public Function FormatTimeFull(ByVal InDate As Date) As String
        Return Hour(InDate) & ":" & Right("0" & Minute(InDate), 2) & ":" & Right("0" & Second(InDate), 2)
    End Function
    ''' <summary>
    ''' Reads the day-of-month, hour and minute parts of the value, so a date on the 3rd at 04:05
    ''' gives "3 days 4 Hrs. 5 Mins."
    ''' </summary>
    Public Function FormatTimeleft(ByVal CountDateTime As Date) As String
        'ใช้จัดรูปแบบเวลา
        Dim mDate As Date
        mDate = CountDateTime
        Return Day(mDate) & " days " & Hour(mDate) & " Hrs. " & Minute(mDate) & " Mins."
    End Function
    ''' <summary>
    ''' True for any of five fixed sentinel dates used as "no date"; GETBlankDate returns one of
    ''' them, so its output always tests as blank.
    ''' </summary>
    Public Function isBlankDate(ByVal iDate As Date) As Boolean
        If iDate = DateSerial(3876, 3, 3) Then
            Return True
        ElseIf iDate = DateSerial(3333, 3, 3) Then
            Return True
        ElseIf iDate = DateSerial(8888, 8, 8) Then
            Return True
        ElseIf iDate = DateSerial(2790, 3, 3) Then
            Return True
        ElseIf iDate = DateSerial(8345, 8, 8) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function GETBlankDate() As Date
        Return DateSerial(3333, 3, 3)
    End Function
    ''' <summary>
    ''' Parses "1/2/9999" with the current culture. If the month comes out as 1 the system is
    ''' month-first, otherwise day-first. GetEraDif then picks the Gregorian or +543 variant.
    ''' </summary>
    Public Function GetDateFormat() As Integer
        If (Month("1/2/9999")) = 1 Then
            If GetEraDif() = 0 Then
                Return CTDateType.VS4MDYYYY
            Else
                Return CTDateType.VS4MDBBBB
            End If
        Else
            If GetEraDif() = 0 Then
                Return CTDateType.VS4DMYYYY
            Else
                Return CTDateType.VS4DMBBBB
            End If
        End If
    End Function
    ''' <summary>
    ''' 543 when today's year as reported by Year is above 2400 (so Year2000 changed it), otherwise
    ''' 0.
    ''' </summary>
    Public Function GetEraDif() As Integer
        'Function หาค่าความต่าง พ.ศ. ต่าง ค.ศ.
        If Year2000(Today()) = Year(Today()) Then
            Return 0
        Else
            Return 543
        End If
    End Function
    ''' <summary>
    ''' Month names at indexes 1..12 with "" at index 0. The trailing empty arguments are dropped by
    ''' ArrayString, so each array holds 13 items. The last Else cannot be reached, because the four
    ''' conditions cover every pair of flags.
    ''' </summary>
    Public Function GETMonthTextArray(ByVal FullText As Boolean, ByVal UseThai As Boolean) As String()
        If FullText And UseThai Then
            Return ArrayString("", "มกราคม", "กุมภาพันธ์", "มีนาคม", "เมษายน", "พฤษภาคม", "มิถุนายน", "กรกฏาคม", "สิงหาคม", "กันยายน", "ตุลาคม", "พฤศจิกายน", "ธันวาคม", _
                                            "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "")
        ElseIf FullText And Not (UseThai) Then
            Return ArrayString("", "January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "")
        ElseIf Not FullText And UseThai Then
            Return ArrayString("", "ม.ค.", "ก.พ.", "มี.ค.", "เม.ย.", "พ.ค.", "มิ.ย.", "ก.ค.", "ส.ค.", "ก.ย.", "ต.ค.", "พ.ย.", "ธ.ค.", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "")
        ElseIf Not FullText And Not UseThai Then
            Return ArrayString("", "Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "")
        Else
            Return ArrayString("", "Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "")
        End If
    End Function
    ''' <summary>
    ''' Clamps the month number before the lookup: negatives become 1, values above 12 become 12,
    ''' and 0 passes through to the empty entry at index 0.
    ''' </summary>
    Public Function MonthText(ByVal MonthNumber As Integer, ByVal FullText As Boolean, ByVal UseThai As Boolean) As String
        'ใช้คืนค่าเดือนเป็นข้อความจากตัวเลขที่รับเข้าไป
        Dim iMonthNum As Integer
        Dim arrayMonth() As String

        If MonthNumber < 0 Then
            iMonthNum = 1
        ElseIf MonthNumber > 12 Then
            iMonthNum = 12
        Else
            iMonthNum = MonthNumber
        End If
        arrayMonth = GETMonthTextArray(FullText, UseThai)
        Return arrayMonth(iMonthNum)
    End Function
    ''' <summary>
    ''' Same result as FixNumber: rounding through FormatNumber, not truncation.
    ''' </summary>
    Public Function Round(ByVal iValue As Double, ByVal DecimalDigit As Integer) As Double
        Return Me.FixNumber2(iValue, DecimalDigit, False)
    End Function
    Public Function FixNumber(ByVal iValue As Double, ByVal DecimalDigit As Integer) As Double
        Return Me.FixNumber2(iValue, DecimalDigit, False)
    End Function
    ''' <summary>
    ''' Rounds by formatting to the wanted number of decimals, stripping commas and parsing back.
    ''' With IgnoreNextDigit it formats two extra decimals and cuts those two characters, so 1.239
    ''' at 2 digits gives 1.23 instead of the usual 1.24.
    ''' </summary>
    Public Function FixNumber2(ByVal iValue As Double, ByVal DecimalDigit As Integer, ByVal IgnoreNextDigit As Boolean) As Double
        If IgnoreNextDigit = True Then
            Dim ThisValue As String
            ThisValue = FormatNumber(iValue, DecimalDigit + 2, TriState.True, , )
            ThisValue = Left(ThisValue, Len(ThisValue) - 2)
            Return StrVal("" & Replace(ThisValue, ",", ""))
        Else
            Return StrVal("" & Replace(FormatNumber(iValue, DecimalDigit, TriState.True, , ), ",", ""))
        End If
    End Function
    ''' <summary>
    ''' Cleans a key string by removing ' ; # , % and surrounding spaces, then applies each option
    ''' whose flag is exactly 1. The result never contains CR or LF.
    ''' </summary>
    Public Function FormatPrimaryKey(ByVal InputKeyValue As String, _
                                      Optional ByVal PrimaryKeyMode As Integer = 0, _
                                      Optional ByVal MaxLen As Integer = 0, _
                                      Optional ByVal AcceptInsideSpace As Integer = 0, _
                                      Optional ByVal NumberOnly As Integer = 0, _
                                      Optional ByVal AutoUpperCase As Integer = 0, _
                                      Optional ByVal AcceptOnlyEnglishCharAndNumber As Integer = 0, _
                                      Optional ByVal AcceptInsideMultiSpace As Integer = 0, _
                                      Optional ByVal Reserve2 As Integer = 0, _
                                      Optional ByVal Reserve3 As Integer = 0, _
                                      Optional ByVal Reserve4 As Integer = 0) As String
        Dim tKeyValue As String
        Dim tMeanFull As String
        Dim tKey As String
        Dim i As Long, MeanLen As Long
        Dim StartStr As Long
        tKeyValue = Trim(Replace(Replace(Replace(Replace(Replace("" & InputKeyValue, "'", ""), ";", ""), "#", ""), ",", ""), "%", ""))   'Clean Key Common
        '###### Clean invalid Char
        If Not (AcceptInsideSpace = 1) Then tKeyValue = Replace(tKeyValue, " ", "")
        ' Keeps only the digits 0-9, in their original order.
        If NumberOnly = 1 Then
            tMeanFull = "" : MeanLen = Len(tKeyValue)
            For i = 1 To MeanLen
                tKey = Mid$(tKeyValue, i, 1)
                If InStr(1, "0123456789", tKey) > 0 Then tMeanFull = tMeanFull & tKey
            Next i
            tKeyValue = tMeanFull
        End If
        ' Uppercasing runs before the English-only filter, so the filter sees the final case.
        If AutoUpperCase = 1 Then tKeyValue = UCase$(tKeyValue)
        ' Drops everything except ASCII letters and digits, spaces included.
        If AcceptOnlyEnglishCharAndNumber = 1 Then
            tMeanFull = "" : MeanLen = Len(tKeyValue)
            For i = 1 To MeanLen
                tKey = Mid$(tKeyValue, i, 1)
                If InStr(1, "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz", tKey) > 0 Then tMeanFull = tMeanFull & tKey
            Next i
            tKeyValue = tMeanFull
        End If
        ' Collapses runs of inner spaces to one. Each pass removes one space from the first double
        ' space, so "A   B" becomes "A  B" and then "A B".
        If AcceptInsideMultiSpace = 0 And AcceptInsideSpace = 1 Then
            tKeyValue = Trim$(tKeyValue)    'Left Right
            Do While InStr(1, tKeyValue, "  ") > 0       ' Repeat
                StartStr = InStr(1, tKeyValue, "  ")
                tKeyValue = Mid$(tKeyValue, 1, StartStr) & Mid$(tKeyValue, StartStr + 2, Len(tKeyValue) - (StartStr + 1))
            Loop
        End If
        '######################################################################
        Return Replace(Replace(tKeyValue, vbCr, ""), vbLf, "")
    End Function
    ''' <summary>
    ''' Increments the number at the end of a string while keeping its zero-padded width, e.g.
    ''' "INV0099" becomes "INV0100" and "A99" becomes "A100". With no trailing digits,
    ''' AddStringNumber is appended as text instead. AddStringNumber empty adds 1, a positive value
    ''' adds that amount, and anything else leaves the number unchanged.
    ''' </summary>
    Public Function IncreaseString(ByVal InputString As String, Optional ByVal AddStringNumber As String = "") As String
        Dim iNewValue As String
        Dim iValue As String
        Dim iString As String
        Dim InAddStr As Double
        Dim i As Long
        iValue = ""
        ' Scans back from the end and stops at the first non-digit, so iValue ends up as the whole
        ' trailing digit run.
        For i = Len(InputString) To 1 Step -1 ' อ่านกลับค่าจากท้ายเพื่อสกัด ตัวเลขท้ายสุดของชุดอักขระออกมา
            If InStr(1, "01234567890", Mid(InputString, i, 1)) = 0 Then Exit For
            If StrVal(Right(InputString, Len(InputString) - i + 1)) >= 0 Then iValue = Right(InputString, Len(InputString) - i + 1)
        Next i
        If iValue = "" Then
            Return InputString & AddStringNumber
        Else
            If StrVal("" & AddStringNumber) > 0 Then
                InAddStr = StrVal(iValue) + StrVal("" & AddStringNumber)
            ElseIf AddStringNumber = "" Then
                InAddStr = StrVal(iValue) + 1
            Else
                InAddStr = StrVal(iValue)
            End If
            iString = ""
            ' Builds a run of zeros longer than either width, so Right can pad the new number to
            ' the original width.
            For i = 1 To Len(iValue) + Len(CStr(InAddStr)) ' แปลงค่าเพื่อสร้างค่าเลขศูนย์เพิ่ม หากจำนวนหลักของเลขศูนย์ท้าย ยาวเกินจำนวนหลักของ ตัวเลขใหม่ที่บวกเพิ่มไป
                iString = iString & "0"
            Next i
            ' A shorter result is zero-padded to the old width. A result that needs more digits
            ' keeps its full length.
            If Len(CStr(InAddStr)) < Len(iValue) Then
                iNewValue = Right(iString & InAddStr, Len(iValue))
            Else
                iNewValue = Right(iString & InAddStr, Len(CStr(InAddStr)))
            End If
            Return Left(InputString, Len(InputString) - Len(iValue)) & iNewValue
        End If
    End Function
    ''' <summary>
    ''' Only input that is four characters long once ":" and "." are removed is used; anything else
    ''' gives midnight. Hours from 24 wrap, so "25:30" becomes "2530", then 130, then "01:30". The
    ''' text goes through FormatTime and is converted back to a Date on return.
    ''' </summary>
    Public Function Str2TIME(ByVal InTime As String) As Date 'เวลา yyyy-mm-dd tt:mm:ss หรือ "tt:mm" หรือ yyyy-mm-dd tt:mm.ss หรือ "tt.mm.s"
        Dim iStr As String
        Dim numValue As Integer
        iStr = Replace(Replace(InTime, ":", ""), ".", "")
        If Len(iStr) = 4 Then
            If StrVal(iStr) >= 2400 Then
                numValue = StrVal(iStr) Mod 2400
                iStr = Right("0000" & numValue, 4)
                Return FormatTime(Left(iStr, 2) & ":" & Right(iStr, 2))
            Else
                Return FormatTime(Left(iStr, 2) & ":" & Right(iStr, 2))
            End If
        Else : Return "00:00"
        End If
    End Function
    ''' <summary>
    ''' CInt rounds the parsed value to the nearest integer, with halves going to the even number.
    ''' </summary>
    Public Function StrInt(ByVal istr As String, Optional ByVal DecimalDigit As Long = -1) As Integer
        Return CInt(StrVal2(istr, DecimalDigit))
    End Function
    'สำหรับรับค่าที่บ่งชี้การรับค่าทศนิยม และยกเว้นหนึ่งหลัก โชว์เฉพาะก่อนถึงหลัก ฯลฯ
    Public Function StrLng(ByVal istr As String, Optional ByVal DecimalDigit As Long = -1) As Long
        Return CLng(StrVal2(istr, DecimalDigit))
    End Function
    Public Function StrSng(ByVal istr As String, Optional ByVal DecimalDigit As Long = -1) As Single
        Return CSng(StrVal2(istr, DecimalDigit))
    End Function
    ''' <summary>
    ''' Parses without rounding.
    ''' </summary>
    Public Function StrVal(ByVal istr As String) As Double
        Return StrVal2(istr, -1)
    End Function
    ''' <summary>
    ''' Parses loosely: spaces and commas are removed, and a trailing "%" divides by 100, so
    ''' "12,500.5" gives 12500.5 and "15 %" gives 0.15. Val stops at the first non-numeric
    ''' character. DecimalDigit -1 returns the raw value, and any other value rounds through
    ''' FixNumber. Any runtime error returns 0.
    ''' </summary>
    Public Function StrVal2(ByVal istr As String, ByVal DecimalDigit As Long) As Double
        On Error GoTo L0
        If "" & istr = "" Then Return 0
        Dim totalValue As Double
        If Right(istr, 1) = "%" Then
            totalValue = Val(Replace(Replace(Replace(istr, " ", ""), ",", ""), "%", "")) / 100
        Else
            totalValue = Val(Replace(Replace(Replace(istr, " ", ""), ",", ""), "%", ""))
        End If
        If DecimalDigit = -1 Then
            Return totalValue
        Else
            Return FixNumber(totalValue, DecimalDigit)
        End If
L0:
        Return 0
    End Function
    ''' <summary>
    ''' Years above 2400 are taken as Thai-era years and moved back by 543, so 2567 gives 2024.
    ''' Smaller years are returned unchanged.
    ''' </summary>
    Public Function Year2000(ByVal inDate As Date) As Integer
        'คืนค่าเลขปี ค.ศ. จากปีป้อนมา ไม่ว่าจะเป็น พ.ศ. ทั้งสอง format หรือ ค.ศ.
        Dim iYear As Integer
        iYear = Year(inDate)
        If iYear > 2400 Then
            Return iYear - 543
        Else
            Return iYear
        End If
    End Function
    ''' <summary>
    ''' Returns the path under %LOCALAPPDATA%\VirtualStore, with iAppPath appended when given. When
    ''' the variable is unset or empty, iAppPath is returned unchanged.
    ''' </summary>
    Public Function GETVirtualStore(Optional ByVal iAppPath As String = "") As String
        If Environ("LOCALAPPDATA") = "" Then
            Return iAppPath 'Ex. o\excel\csapp.vba
        ElseIf iAppPath <> "" Then
            Return Environ("LOCALAPPDATA") & "\VirtualStore\" & iAppPath 'Ex. c:\appdata\virtualstore\o\excel\csapp.vba
        Else
            Return Environ("LOCALAPPDATA") & "\VirtualStore" 'Ex. c:\appdata\virtualstore
        End If
    End Function
End Class
