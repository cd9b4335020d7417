Imports H = app.VisualBasicHelpers
Imports V = app.VisualBasicHelpers.Valid

''' <summary>Jobs 13, 15 and 16: the string and number helpers, Log.Write and Valid.</summary>
Public Class HelpersTests

    ' --- 13. strings and numbers ---

    Public Shared Sub FormatsAFixedWidthRecordFromADatabaseRow()
        ' A DBNull column value comes back as the given default, which is how a missing name
        ' becomes "n/a" before it is laid into the record.
        Dim name As String = CStr(H.ValueOrDefault(DBNull.Value, "n/a"))
        ' Left pads "n/a" on the right with spaces to 5, giving "n/a  "; Round turns 12.345 into
        ' 12.35; Right pads "12.35" on the left with zeros to 8, giving "00012.35"; together they
        ' make 13 characters.
        Check.Equal("n/a  00012.35", H.Left(name, " ", 5) & H.Right(CStr(H.Round(12.345D, 2)), "0", 8))
    End Sub

    ''' <summary>
    ''' Only Nothing, DBNull and the empty string count as missing, and with no default given the
    ''' result is the empty string.
    ''' </summary>
    Public Shared Sub ValueOrDefaultReplacesOnlyNothingDbNullAndEmpty()
        Check.Equal("-", H.ValueOrDefault(Nothing, "-"), "Nothing")
        Check.Equal("-", H.ValueOrDefault(DBNull.Value, "-"), "DBNull")
        Check.Equal("-", H.ValueOrDefault("", "-"), """""")
        Check.Equal("", H.ValueOrDefault(Nothing), "default default")
        Check.Equal(" ", H.ValueOrDefault(" ", "-"), "space")
        ' The integer 0 comes back as 0, not as the default, so zero is not treated as empty.
        Check.Equal(0, H.ValueOrDefault(0, "-"), "zero")
    End Sub

    ''' <summary>
    ''' Without a pad character Left and Right only cut, so a shorter string comes back unchanged;
    ''' with one they cut and pad to exactly the width, Left keeping the leading characters and
    ''' padding after them, Right keeping the trailing ones and padding before them.
    ''' </summary>
    Public Shared Sub LeftAndRightCutAndPad()
        Check.Equal("AB", H.Left("ABCDE", 2), "Left")
        Check.Equal("DE", H.Right("ABCDE", 2), "Right")
        Check.Equal("AB", H.Left("AB", 5), "Left of a short string")
        Check.Equal("AB000", H.Left("AB", "0", 5), "Left pads on the right")
        Check.Equal("ABC", H.Left("ABCDEF", "0", 3), "Left with padding cuts")
        ' A pad string of several characters contributes only its first one: "AB" widened to 4
        ' with "xy" gives "ABxx", not "ABxy".
        Check.Equal("ABxx", H.Left("AB", "xy", 4), "only the first pad character")
        Check.Equal("00012", H.Right("12", "0", 5), "Right pads on the left")
        Check.Equal("456", H.Right("123456", "0", 3), "Right with padding cuts")
    End Sub

    ''' <summary>
    ''' Width is counted as in Shift_JIS: "あいA" is 2 + 2 + 1 = 5 bytes, while half-width katakana
    ''' take one byte each, so "ｱｲ" is 2.
    ''' </summary>
    Public Shared Sub LenBCountsShiftJisBytes()
        Check.Equal(5, H.LenB("あいA"), "full-width 2, ASCII 1")
        Check.Equal(2, H.LenB("ｱｲ"), "half-width katakana 1")
        Check.Equal(0, H.LenB(""), "empty")
    End Sub

    ''' <summary>
    ''' Halves go away from zero in both signs, so 1.235 becomes 1.24 and -1.235 becomes -1.24; the
    ''' scale-0 case separates this from Math.Round's default banker's rounding, which would give 2
    ''' for 2.5 rather than 3.
    ''' </summary>
    Public Shared Sub RoundGoesHalfAwayFromZero()
        Check.Equal(1.24D, H.Round(1.235D, 2), "positive half")
        Check.Equal(1.23D, H.Round(1.234D, 2), "positive below half")
        Check.Equal(-1.24D, H.Round(-1.235D, 2), "negative half")
        Check.Equal(-1.23D, H.Round(-1.234D, 2), "negative below half")
        Check.Equal(0D, H.Round(0D, 2), "zero")
        Check.Equal(3D, H.Round(2.5D, 0), "scale 0")
        Check.Equal(1234567890.12345D, H.Round(1234567890.12345D, 5), "15 digits, positive")
        ' The sixth decimal, 4, is below half and is dropped, leaving all fifteen digits of the
        ' negative value intact.
        Check.Equal(-12345678901.23456D, H.Round(-12345678901.234564D, 5), "15 digits, negative")
    End Sub

    ''' <summary>
    ''' RoundUp moves away from zero on both sides, so -1.231 goes to -1.24 rather than up to -1.23;
    ''' RoundDown moves toward zero, so -1.239 goes to -1.23; exact values and zero are left alone.
    ''' </summary>
    Public Shared Sub RoundUpLeavesZeroAndRoundDownGoesTowardIt()
        Check.Equal(1.24D, H.RoundUp(1.231D, 2), "up, positive")
        Check.Equal(-1.24D, H.RoundUp(-1.231D, 2), "up, negative")
        Check.Equal(1.23D, H.RoundUp(1.23D, 2), "up, nothing left over")
        Check.Equal(0D, H.RoundUp(0D, 2), "up, zero")
        Check.Equal(1.23D, H.RoundDown(1.239D, 2), "down, positive")
        Check.Equal(-1.23D, H.RoundDown(-1.239D, 2), "down, negative")
        Check.Equal(1.23D, H.RoundDown(1.23D, 2), "down, nothing left over")
        Check.Equal(0D, H.RoundDown(0D, 2), "down, zero")
    End Sub

    ' --- 15. Log.Write ---

    Private Shared Function LogFile() As String
        ' The log is expected beside the executable, named after it without its extension plus
        ' ".yyyyMMdd.log", so one file per day.
        Dim exe As String = Application.ExecutablePath
        Return Path.Combine(Path.GetDirectoryName(exe), Path.GetFileNameWithoutExtension(exe) & "." & Now.ToString("yyyyMMdd") & ".log")
    End Function

    ''' <summary>
    ''' The header must match the first line exactly, including the space before the last column
    ''' name.
    ''' </summary>
    Private Const Header As String = "レベル,記録日時,発生モジュール,発生プロシージャ,エラー番号, メッセージ"

    ''' <summary>The line's fields without the time stamp, joined by "|".</summary>
    Private Shared Function Fields(line As String) As String
        ' The second field is the time stamp, which changes every run, so it is removed before the
        ' rest are compared.
        Dim f As List(Of String) = line.Split(","c).ToList()
        f.RemoveAt(1)
        Return String.Join("|", f)
    End Function

    Public Shared Sub LogWritesTheDailyFileBesideTheExecutable()
        Dim file As String = LogFile()
        ' Deleting first makes the write create the file, so the header line comes from the writer
        ' and not from an earlier run.
        IO.File.Delete(file)
        Try
            ' The arguments go in as level, message, error number, procedure and module, and the
            ' expected line shows them stored in the header's order: level word, module,
            ' procedure, number, message.
            Call New H.Log().Write(0, "disk full", "E1", "Save", "Main")
            Dim lines As String() = IO.File.ReadAllLines(file)
            Check.Equal(2, lines.Length, "lines")
            Check.Equal(Header, lines(0), "header")
            Check.Equal("エラー|Main|Save|E1|disk full", Fields(lines(1)), "line")
            Check.IsTrue(IsDate(lines(1).Split(","c)(1)), "time stamp " & lines(1))
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    Public Shared Sub LogWritesOneHeaderPerFileAndTheLevelWord()
        Dim file As String = LogFile()
        ' The file exists but is empty, and the writer is still expected to put the header first.
        IO.File.WriteAllText(file, "")
        Try
            Dim log As New H.Log()
            ' Levels 0, 1 and 7 give three different level words; the arguments left out become
            ' empty fields, which is why each reduced line is the word, four bars and the message.
            log.Write(0, "a")
            log.Write(1, "b")
            log.Write(7, "c")
            Dim lines As String() = IO.File.ReadAllLines(file)
            ' Joining the header and the three reduced lines with "/" checks their order and that
            ' the header appears only once.
            Check.Equal(Header & "/エラー||||a/警告||||b/情報||||c",
                        lines(0) & "/" & String.Join("/", lines.Skip(1).Select(AddressOf Fields)))
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    ' --- 16. Valid ---

    Public Shared Sub ValidChecksAFormsFieldsAsCallersDo()
        ' "20240229" passes because 2024 is a leap year.
        Check.IsTrue(V.IsAlphabet("Taro", 1, 20) AndAlso V.IsZip("123-4567") AndAlso
                     V.IsMailAddress("taro@example.co.jp") AndAlso V.IsDateYYYYMMDD("20240229"), "good form")
        ' "12a" is within the 1 to 3 length but holds a letter, so the content check alone refuses
        ' it.
        Check.IsTrue(Not V.IsNumber("12a", 1, 3), "bad quantity")
    End Sub

    ''' <summary>The length rule every counted validator repeats, for one character it accepts.</summary>
    Private Shared Sub CheckLengthRule(valid As Func(Of String, Integer, Integer, Boolean), c As String, what As String)
        Dim s As Func(Of Integer, String) = Function(n) String.Concat(Enumerable.Repeat(c, n))
        ' With min and max both 0 one character is enough and the empty string fails.
        Check.IsTrue(valid(s(1), 0, 0) AndAlso Not valid("", 0, 0), what & ": one or more by default")
        ' A max of 0 means no upper limit: with min 3, three and nine characters pass and two
        ' fail.
        Check.IsTrue(valid(s(3), 3, 0) AndAlso valid(s(9), 3, 0) AndAlso Not valid(s(2), 3, 0), what & ": min only")
        Check.IsTrue(valid(s(2), 2, 3) AndAlso valid(s(3), 2, 3) AndAlso Not valid(s(1), 2, 3) AndAlso Not valid(s(4), 2, 3), what & ": min and max")
        ' Empty passes only when a max is given with min 0, unlike the default 0, 0 case.
        Check.IsTrue(valid("", 0, 2), what & ": min 0 with max lets empty pass")
        ' A min above the max, here 3 and 2, is refused with ArgumentException rather than
        ' answered False.
        Check.Throws(Of ArgumentException)(Sub() valid(c, 3, 2))
    End Sub

    ''' <summary>
    ''' Each validator gets a character it accepts, so any failure comes from the length rule and
    ''' not from the character class.
    ''' </summary>
    Public Shared Sub EveryCountedValidatorSharesTheLengthRule()
        CheckLengthRule(AddressOf V.IsAlphabet, "a", "IsAlphabet")
        CheckLengthRule(AddressOf V.IsNumber, "1", "IsNumber")
        CheckLengthRule(AddressOf V.IsNumberSign, "1", "IsNumberSign")
        CheckLengthRule(AddressOf V.IsSingleByte, "a", "IsSingleByte")
        CheckLengthRule(AddressOf V.IsDoubleByte, "あ", "IsDoubleByte")
        CheckLengthRule(AddressOf V.IsDoubleByteHiragana, "あ", "IsDoubleByteHiragana")
        CheckLengthRule(AddressOf V.IsDoubleByteKatakana, "ア", "IsDoubleByteKatakana")
        CheckLengthRule(AddressOf V.IsDoubleByteKanji, "漢", "IsDoubleByteKanji")
    End Sub

    Public Shared Sub LettersAndDigits()
        ' Only ASCII letters count; a digit or the full-width "ａ" fails.
        Check.IsTrue(V.IsAlphabet("abcXYZ") AndAlso Not V.IsAlphabet("ab1") AndAlso Not V.IsAlphabet("ａ"), "IsAlphabet")
        Check.IsTrue(V.IsNumber("0123") AndAlso Not V.IsNumber("-1") AndAlso Not V.IsNumber("1.5"), "IsNumber")
        ' At most one sign, and only in front; "+-1" and a trailing "-" fail.
        Check.IsTrue(V.IsNumberSign("+12") AndAlso V.IsNumberSign("-12") AndAlso V.IsNumberSign("12") AndAlso
                     Not V.IsNumberSign("+-1") AndAlso Not V.IsNumberSign("1-"), "IsNumberSign")
    End Sub

    Public Shared Sub ByteWidthAndScript()
        ' Underscore and half-width katakana pass while the hyphen is refused, so not every
        ' one-byte character is accepted.
        Check.IsTrue(V.IsSingleByte("ab_1") AndAlso V.IsSingleByte("ｱｲ") AndAlso
                     Not V.IsSingleByte("a-b") AndAlso Not V.IsSingleByte("aあ"), "IsSingleByte")
        ' Hiragana, katakana, kanji and a full-width letter pass together, but a half-width letter
        ' or the full-width comma fails.
        Check.IsTrue(V.IsDoubleByte("あア漢ａ") AndAlso Not V.IsDoubleByte("あa") AndAlso Not V.IsDoubleByte("あ、"), "IsDoubleByte")
        Check.IsTrue(V.IsDoubleByteHiragana("あいう") AndAlso Not V.IsDoubleByteHiragana("あア"), "IsDoubleByteHiragana")
        Check.IsTrue(V.IsDoubleByteKatakana("アイウ") AndAlso Not V.IsDoubleByteKatakana("アあ"), "IsDoubleByteKatakana")
        Check.IsTrue(V.IsDoubleByteKanji("漢字") AndAlso Not V.IsDoubleByteKanji("漢じ"), "IsDoubleByteKanji")
        ' With the LenB count of 5 for "あいA", a limit of 5 passes and 4 fails.
        Check.IsTrue(V.IsByteLength("あいA", 5) AndAlso Not V.IsByteLength("あいA", 4), "IsByteLength")
    End Sub

    Public Shared Sub DatesNeedTheirShapeAndARealDay()
        ' A slash date needs a four-digit year, a two-digit month and day, slashes, and a real
        ' day: 2023 has no February 29.
        Check.IsTrue(V.IsDateSlashYYYYMMDD("2024/02/29") AndAlso Not V.IsDateSlashYYYYMMDD("2023/02/29") AndAlso
                     Not V.IsDateSlashYYYYMMDD("2024-02-29") AndAlso Not V.IsDateSlashYYYYMMDD("2024/2/29"), "IsDateSlashYYYYMMDD")
        Check.IsTrue(V.IsDateYYYYMMDD("20241231") AndAlso Not V.IsDateYYYYMMDD("20231301") AndAlso
                     Not V.IsDateYYYYMMDD("2024123"), "IsDateYYYYMMDD")
        ' The two-digit year still decides leap years: "24/02/29" passes and "23/02/29" fails.
        Check.IsTrue(V.IsDateSlashYYMMDD("24/02/29") AndAlso Not V.IsDateSlashYYMMDD("23/02/29") AndAlso
                     Not V.IsDateSlashYYMMDD("2024/02/29"), "IsDateSlashYYMMDD")
        Check.IsTrue(V.IsDateYYMMDD("241231") AndAlso Not V.IsDateYYMMDD("241232") AndAlso
                     Not V.IsDateYYMMDD("20241231"), "IsDateYYMMDD")
    End Sub

    Public Shared Sub DecimalsLimitIntegerAndFractionDigits()
        ' The limits count digits on each side of the point: "1234" has four integer digits and
        ' "1.234" three fraction digits, both over 3 and 2; a bare trailing point and any sign
        ' fail.
        Check.IsTrue(V.IsDigit("123.45", 3, 2) AndAlso V.IsDigit("1", 3, 2) AndAlso Not V.IsDigit("1234", 3, 2) AndAlso
                     Not V.IsDigit("1.234", 3, 2) AndAlso Not V.IsDigit("1.") AndAlso Not V.IsDigit("-1"), "IsDigit")
        Check.IsTrue(V.IsDigit("12345.678"), "IsDigit without limits")
        ' The sign is not counted against the integer limit, so "-123.45" fits 3 and 2, and only
        ' one sign is allowed.
        Check.IsTrue(V.IsDigitSign("-123.45", 3, 2) AndAlso V.IsDigitSign("+1") AndAlso Not V.IsDigitSign("-1234", 3, 2) AndAlso
                     Not V.IsDigitSign("-1.234", 3, 2) AndAlso Not V.IsDigitSign("--1"), "IsDigitSign")
    End Sub

    Public Shared Sub ContactAddresses()
        ' Hyphens are required, and a number starting "00" is refused even in the right shape.
        Check.IsTrue(V.IsTel("03-1234-5678") AndAlso V.IsTel("090-1234-5678") AndAlso
                     Not V.IsTel("0312345678") AndAlso Not V.IsTel("00-1234-5678"), "IsTel")
        Check.IsTrue(V.IsZip("123-4567") AndAlso Not V.IsZip("1234567") AndAlso Not V.IsZip("1234-567"), "IsZip")
        ' A local part starting with a dot, a one-letter top-level domain or a missing "@" fails.
        Check.IsTrue(V.IsMailAddress("a.b-c@mail.example.com") AndAlso Not V.IsMailAddress(".a@example.com") AndAlso
                     Not V.IsMailAddress("a@example.c") AndAlso Not V.IsMailAddress("a.example.com"), "IsMailAddress")
        ' http, https and ftp pass with a port, path and query; mailto fails, as does a host
        ' starting with a hyphen.
        Check.IsTrue(V.IsURL("http://example.com/a/b.html?x") AndAlso V.IsURL("https://example.com") AndAlso
                     V.IsURL("ftp://files.example.org/pub") AndAlso Not V.IsURL("mailto:a@example.com") AndAlso
                     Not V.IsURL("http://-example.com") AndAlso V.IsURL("http://example.com:8080/a?x=1&y=2"), "IsURL")
    End Sub

    Public Shared Sub FileAndPathCharacters()
        Check.IsTrue(V.IsNotInvalidCharFile("report (1).txt") AndAlso V.IsNotInvalidCharPath("C:\Program Files (x86)\report 1.txt"), "accepted")
        For Each c As Char In "\/:*?""<>|"
            Check.IsTrue(Not V.IsNotInvalidCharFile("a" & c & "b"), "file refuses " & c)
            ' A path refuses the same characters as a file name except the backslash and colon it
            ' needs, so the result must equal whether c is one of those two.
            Check.IsTrue(V.IsNotInvalidCharPath("a" & c & "b") = (c = "\"c OrElse c = ":"c), "path and " & c)
        Next
    End Sub

End Class
