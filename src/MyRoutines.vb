''' <summary>
''' Shared string, HTML-text and betting-arithmetic helpers that callers use on their own, with no
''' shared state except the Rnd generator behind RandomLetter. The string routines locate markers
''' with InStr or IndexOf and slice around the first match. The Split overloads and
''' RemoveEmptyArrayElements drop empty entries. The HTML routines flatten markup into
''' pipe-separated, line-broken text. The betting routines take percentages from 0 to 100 and return
''' percents or fractions; the Kelly and covariance helpers call the sibling functions that compute
''' their inputs.
''' </summary>
Public Class MyRoutines
    Public Shared Function PartBefore(ByVal OrigStr As String, _
          ByVal Seperator As String) As String

        Dim SepLoc As Integer
        ' InStr is 1-based and returns 0 when the separator is absent, so the whole input comes
        ' back. For example, "key=val" with "=" gives SepLoc 4 and returns "key".
        SepLoc = InStr(OrigStr, Seperator)
        If SepLoc > 0 Then
            PartBefore = Left(OrigStr, SepLoc - 1)
        Else
            PartBefore = OrigStr
        End If
    End Function

    Public Shared Function PartAfter(ByVal OrigStr As String, _
          ByVal Seperator As String) As String

        Dim SepLoc As Integer
        SepLoc = InStr(OrigStr, Seperator,CompareMethod.Binary)
        If SepLoc > 0 Then
            ' Skips past the full separator length, so "a::b" split on "::" yields "b"; with no
            ' match the result is empty rather than the whole string.
            PartAfter = Mid(OrigStr, SepLoc + Len(Seperator))
        Else
            PartAfter = ""
        End If
    End Function

    Public Shared Sub PartBeforeAfter(ByVal OrigStr As String, _
          ByVal Seperator As String, ByRef LeftPart As String, _
          ByRef RightPart As String)
        Dim SepLoc As Integer
        ' Same split as PartBefore plus PartAfter combined, with one search serving both outputs.
        SepLoc = InStr(OrigStr, Seperator,CompareMethod.Binary)
        If SepLoc > 0 Then
            LeftPart = Left(OrigStr, SepLoc - 1)
            RightPart = Mid(OrigStr, SepLoc + Len(Seperator))
        Else
            LeftPart = OrigStr
            RightPart = ""
        End If
    End Sub

    Public Shared Function PartBetween(ByVal OrigStr As Object, ByVal StartSegment As String, _
        ByVal EndSegment As String) As String
        Dim SegLoc As Integer
        ' For an array, only the first element containing StartSegment is used, and "" is returned
        ' if none does.
        If IsArray(OrigStr) Then
            For Each s As String In OrigStr
                SegLoc = InStr(s, StartSegment)
                If SegLoc > 0 Then
                    s = Mid(s, SegLoc + Len(StartSegment))
                    SegLoc = InStr(s, EndSegment)
                    ' A missing EndSegment is not an error: everything after StartSegment is
                    ' returned.
                    If SegLoc > 0 Then
                        Return Left(s, SegLoc - 1)
                    Else
                        Return s
                    End If
                End If
            Next
            Return ""
        Else
            ' Non-array input goes through the same steps on the object coerced to a string by
            ' InStr and Mid.
            SegLoc = InStr(OrigStr, StartSegment)
            If SegLoc > 0 Then
                OrigStr = Mid(OrigStr, SegLoc + Len(StartSegment))
                SegLoc = InStr(OrigStr, EndSegment)
                If SegLoc > 0 Then
                    PartBetween = Left(OrigStr, SegLoc - 1)
                Else
                    PartBetween = OrigStr
                End If
            Else
                PartBetween = ""
            End If
        End If
    End Function

    Public Shared Sub ReplaceTextBetween(ByRef StringExpression As String, _
            ByVal StartSegment As String, ByVal EndSegment As String, ByVal NewText As String)
        Dim SegLoc1 As Integer = StringExpression.IndexOf(StartSegment)
        If SegLoc1 < 0 Then
            Exit Sub
        End If
        ' The end marker is searched from the start marker's position, so an earlier end marker is
        ' ignored. If it is found at the same index, nothing is replaced.
        Dim SegLoc2 As Integer = StringExpression.IndexOf(EndSegment, SegLoc1)
        If SegLoc2 <= SegLoc1 Then
            Exit Sub
        End If
        ' Both markers are kept and only the text between them changes; "a[x]b" with "[", "]", "y"
        ' becomes "a[y]b".
        Dim Part1 As String = StringExpression.Substring(0, SegLoc1 + StartSegment.Length)
        Dim Part2 As String = StringExpression.Substring(SegLoc2)
        StringExpression = Part1 & NewText & Part2
    End Sub

    Public Shared Function Split(ByVal Expression As String, Optional ByVal Count As Integer = -1) As String()
        Dim sb() As Char = CType(" ", Char())
        Dim StrArr() As String
        If Expression Is Nothing Then Expression = ""
        ' With a positive Count, the last element holds the unsplit remainder; "a b c d" with
        ' Count 2 gives {"a","b c d"}.
        If Count > 0 Then
            StrArr = Expression.Split(sb, Count, StringSplitOptions.RemoveEmptyEntries)
            If StrArr.Length < Count Then
                ' Pads the array to exactly Count slots with Nothing entries, so callers can index
                ' up to Count-1 without a range check.
                ReDim Preserve StrArr(Count - 1)
            End If
        Else
            StrArr = Expression.Split(sb, StringSplitOptions.RemoveEmptyEntries)
        End If
        Return StrArr
    End Function

    Public Shared Function Split(ByVal Expression As String, ByVal Seperator As Char, Optional ByVal Count As Integer = -1) As String()
        ' Same behaviour as the space overload, splitting on one given character.
        Dim sb() As Char = New Char() {Seperator}
        Dim StrArr() As String
        If Expression Is Nothing Then Expression = ""
        If Count > 0 Then
            StrArr = Expression.Split(sb, Count, StringSplitOptions.RemoveEmptyEntries)
            If StrArr.Length < Count Then
                ReDim Preserve StrArr(Count - 1)
            End If
        Else
            StrArr = Expression.Split(sb, StringSplitOptions.RemoveEmptyEntries)
        End If
        Return StrArr
    End Function

    Public Shared Function Split(ByVal Expression As String, ByVal Seperator As String, Optional ByVal Count As Integer = -1) As String()
        ' Splits on a whole multi-character separator; consecutive separators produce no empty
        ' entries.
        Dim sb() As String = New String() {Seperator}
        Dim StrArr() As String
        If Expression Is Nothing Then Expression = ""
        If Count > 0 Then
            StrArr = Expression.Split(sb, Count, StringSplitOptions.RemoveEmptyEntries)
            If StrArr.Length < Count Then
                ReDim Preserve StrArr(Count - 1)
            End If
        Else
            StrArr = Expression.Split(sb, StringSplitOptions.RemoveEmptyEntries)
        End If
        Return StrArr
    End Function

    Public Shared Sub SplitToNumberAndText(ByVal Expression As String, ByRef NumericValue As String, ByRef TextValue As String)
        NumericValue = ""
        TextValue = ""
        Dim Len As Integer
        Dim I As Integer
        ' Leading whitespace is dropped first so that " 12kg" still yields "12".
        Expression = Expression.TrimStart
        Len = Expression.Length
        For I = 1 To Len
            Dim Cht As String = Mid(Expression, I, 1)
            If IsNumeric(Cht) Then
                NumericValue = NumericValue & Cht
            Else
                ' The first non-digit ends the number; the rest of the string, including later
                ' digits, goes to TextValue. "12ab3" gives "12" and "ab3".
                TextValue = Mid(Expression, I)
                Exit Sub
            End If
        Next
    End Sub

    Public Shared Function InstrCount(ByVal OrigStr As String, _
          ByVal Segment As String) As Integer
        Dim Loc As Integer
        Do
            ' Restarting one past the last hit counts overlapping matches, so "aaa" with "aa"
            ' gives 2.
            Loc = InStr(Loc + 1, OrigStr, Segment,CompareMethod.Binary)
            If Loc = 0 Then
                Exit Do
            Else
                InstrCount += 1
            End If
        Loop
    End Function


    Public Shared Function SFormat(ByVal Expression As String, _
            ByVal Layout As String) As String
        'if passed a string Then format it by inserting leading Or trailing spaces
        '"4.31" being inserted into "  ####. ####" Or "+#####. ##" would result in
        '" 4.31 " and "+ 4.31" respectively.
        'NOTE: expression must be numeric
        Dim TLayout As String
        Dim SFormatted As String
        Dim Loc As Integer
        Dim Prefix As String

        If Not IsNumeric(Expression) Then
            Return Space(Layout.Length)
        End If

        Prefix = ""

        ' Loc records where the trimmed pattern starts inside Layout, so the result is written
        ' back at that position and the surrounding padding is kept.
        TLayout = Trim(Layout)
        Loc = InStr(Layout, TLayout)
        If Left(TLayout, 1) = "+" Then
            ' A leading "+" becomes a digit placeholder for Format; the sign is re-added below,
            ' and only for positive values.
            Mid(TLayout, 1) = "#"
            Prefix = "+"
        End If
        SFormatted = Format(CSng(Expression), TLayout)
        If Val(SFormatted) > 0 And InStr(Prefix, "+") Then SFormatted = "+" & SFormatted
        ' RSet right-aligns a short result within the pattern width by padding on the left.
        If Len(SFormatted) < Len(TLayout) Then SFormatted = RSet(SFormatted, Len(TLayout))

        ' The Mid statement overwrites characters in place and never changes Layout's length, so
        ' the output width equals the layout width.
        Mid(Layout, Loc) = SFormatted

        SFormat = Layout
    End Function

    Public Shared Function NumericValueWithinString(ByVal Expression As String) As Single
        Dim L As Integer = Len(Expression)
        For I As Integer = 1 To L
            ' Starts at the first digit and lets Val read as far as it can, so "abc12.5x" gives
            ' 12.5. A sign or point before the first digit is not included.
            If IsNumeric(Mid(Expression, I, 1)) Then
                NumericValueWithinString = Val(Mid(Expression, I))
                Exit Function
            End If
        Next
        NumericValueWithinString = 0    'signals Not found
    End Function
    Public Function CleanInput(ByVal strIn As String) As String
        ' Keeps only word characters, dots, at-signs and hyphens; this is an instance member, so
        ' callers need an object.
        Return System.Text.RegularExpressions.Regex.Replace(strIn, "[^\w\.@-]", "")
    End Function


    Public Shared Function StripHtmlTags(ByVal HTML As String) As String
        If HTML = Nothing Then Return ""
        ' Tags become spaces rather than being deleted, so text in adjacent cells does not run
        ' together.
        Dim StrOut As String = System.Text.RegularExpressions.Regex.Replace(HTML, "<[^>]*>", " ")
        StrOut = Replace(StrOut, "Â", " ")
        ' The last argument makes this match case-insensitive, unlike the case-sensitive Replace
        ' calls in the other HTML routines.
        StrOut = Replace(StrOut, "&nbsp;", " ", , , CompareMethod.Text)
        Return StrOut
    End Function

    Public Shared Function ConvertHtmlToData(ByVal Html As String) As String
        If Html = Nothing Then Return ""
        Dim StrOut As String = Replace(Html, "&nbsp;", " ")
        ' Existing line breaks and tabs are removed first, so the only line breaks in the output
        ' are those added at row tags.
        StrOut = Replace(StrOut, vbCr, "")
        StrOut = Replace(StrOut, vbLf, "")
        StrOut = Replace(StrOut, vbTab, "")
        StrOut = Replace(StrOut, "Â", " ")
        ' Markers are inserted while the tags still exist; the regex at the end then removes the
        ' tags and leaves " | " after each cell and a line break at each row.
        StrOut = Replace(StrOut, "</td>", "</td> | ")
        StrOut = Replace(StrOut, "</TD>", "</TD> | ")
        StrOut = Replace(StrOut, "</tr>", "</tr>" & vbCrLf)
        StrOut = Replace(StrOut, "</TR>", "</TR>" & vbCrLf)
        StrOut = Replace(StrOut, "<tr>", "<tr>" & vbCrLf)
        StrOut = Replace(StrOut, "<TR>", "<TR>" & vbCrLf)
        StrOut = Replace(StrOut, "<TR ", vbCrLf & "<TR ")
        StrOut = System.Text.RegularExpressions.Regex.Replace(StrOut, "<[^>]*>", " ")
        Return StrOut
    End Function
    Public Shared Function ConvertHtmlToData2(ByVal Html As String) As String
        If Html = Nothing Then Return ""
        Dim StrOut As String = Replace(Html, "&nbsp;", " ")
        StrOut = Replace(StrOut, vbCr, "")
        StrOut = Replace(StrOut, vbLf, "")
        StrOut = Replace(StrOut, vbTab, "")
        StrOut = Replace(StrOut, "Â", " ")
        ' Unlike ConvertHtmlToData, the separator goes before each cell opening, so every row line
        ' begins with " | ".
        StrOut = Replace(StrOut, "<td", " | <td")
        StrOut = Replace(StrOut, "<TD", " | <TD")
        StrOut = Replace(StrOut, "</tr>", "</tr>" & vbCrLf)
        StrOut = Replace(StrOut, "</TR>", "</TR>" & vbCrLf)
        StrOut = Replace(StrOut, "<tr>", "<tr>" & vbCrLf)
        StrOut = Replace(StrOut, "<TR>", "<TR>" & vbCrLf)
        StrOut = Replace(StrOut, "<TR ", vbCrLf & "<TR ")
        StrOut = System.Text.RegularExpressions.Regex.Replace(StrOut, "<[^>]*>", " ")
        Return StrOut
    End Function


    Public Shared ReadOnly Property RandomLetter(ByVal Letters As String) As String
        Get
            Dim IX As Integer
            ' Rnd lies in [0,1), so IX runs from 1 to Len; for five letters, Rnd 0.99 gives
            ' Int(5.95) = 5.
            IX = Int(Len(Letters) * Rnd() + 1)
            Return Mid(Letters, IX, 1)
        End Get
    End Property

    Public Shared Function RemoveEmptyArrayElements(ByVal Array() As String, Optional ByVal Trimmed As Boolean = False) As String()
        ' Sized to the input as an upper bound, then shrunk to the count kept.
        Dim MyArr(Array.Length - 1) As String
        Dim numItems As Integer = -1
        For I As Integer = 0 To Array.Length - 1
            If Trimmed Then
                ' With Trimmed, whitespace-only entries count as empty, but the kept values are
                ' stored untrimmed.
                If Trim(Array(I)) <> "" Then
                    numItems += 1
                    MyArr(numItems) = Array(I)
                End If
            Else
                If Array(I) <> "" Then
                    numItems += 1
                    MyArr(numItems) = Array(I)
                End If
            End If
        Next
        If numItems >= 0 Then
            ReDim Preserve MyArr(numItems)
            RemoveEmptyArrayElements = MyArr
        Else
            ' When nothing is kept, the result is Nothing, not an empty array, so callers must
            ' check for it.
            RemoveEmptyArrayElements = Nothing
        End If
    End Function


    Public Shared Function NonBreakingSpaces(ByVal Expression As String) As String
        Return Replace(Expression, " ", "&nbsp;")
    End Function

    Public Shared Function Nbsp(ByVal Count As Integer) As String
        Nbsp = ""
        For I As Integer = 1 To Count
            Nbsp = Nbsp & "&nbsp;"
        Next
    End Function

    Public Shared Function RemoveExcessSpaces(ByVal Expression As String) As String
        If Expression = Nothing Then Return ""
        ' The loop repeats because a single pass over "    " leaves "  "; each pass halves runs of
        ' spaces until none remain.
        While (Expression.IndexOf("  ") > -1)
            Expression = Expression.Replace("  ", " ")
        End While
        Return Expression
    End Function

    Public Shared Sub Pause(ByVal Seconds As Integer)
        'pauses for 'Seconds' number of seconds
        Dim Zeit As Double
        Zeit = DateAndTime.Timer
        ' Timer counts seconds since midnight, and the second test ends the wait if it wraps back
        ' to zero. DoEvents keeps the message loop serviced while waiting.
        Do While DateAndTime.Timer < Zeit + Seconds AndAlso DateAndTime.Timer >= Zeit
            System.Windows.Forms.Application.DoEvents()
        Loop
    End Sub


    Public Shared Function KellyFractionFromWinExpect(ByVal WinExpect As Single, ByVal Payout As Single) As Single
        Dim MatchRate As Single
        Dim PayoutL As Single
        MatchRate = WinExpect / 100
        PayoutL = Payout - 1
        ' WinExpect 10 with Payout 2 gives 0.10 / 1 = 0.10 of the bankroll.
        KellyFractionFromWinExpect = MatchRate / PayoutL
    End Function

    Public Shared Function KellyBetSizeFromWinExpect(ByVal WinExpect As Single, ByVal Payout As Single, ByVal Bankroll As Integer) As Single
        ' A zero or negative expectation means no bet, so the fraction is never computed for it.
        If WinExpect <= 0 Then
            KellyBetSizeFromWinExpect = 0
            Exit Function
        End If
        Dim KellyFrac As Single
        KellyFrac = KellyFractionFromWinExpect(WinExpect, Payout)
        ' A fraction of 0.10 on a Bankroll of 1000 gives 100.
        KellyBetSizeFromWinExpect = Bankroll * KellyFrac
    End Function

    Public Shared Function SubsetsTotalNumber(ByVal SampleSize As Integer, ByVal SetSize As Integer) As Single
        'SampleSize is n    SetSize is r
        'order Is immaterial
        'number of subsets of n-items with r-size
        'number of combinations of n things taken r-at-a-time
        Dim NumT As Single = 1
        Dim DenomT As Single = 1

        ' Sizes below 1, or a set larger than the sample, give 0 instead of raising an error.
        If SampleSize < 1 Or SetSize < 1 Then Return 0      'error
        If SampleSize < SetSize Then Return 0   'error
        ' Builds n(n-1)...(n-r+1) over r!; for n=5 and r=2, the numerator is 5·4 = 20 and the
        ' denominator 2, giving 10. Single avoids integer overflow but loses exactness for large
        ' inputs.
        For I As Integer = SetSize To 1 Step -1
            DenomT *= I
            NumT *= SampleSize
            SampleSize -= 1
        Next
        Return NumT / DenomT
    End Function

    Public Shared Function SubsetsCovarianceFactor(ByVal SampleSize As Integer, ByVal SetSize As Integer, Optional ByVal SetsTotal As Integer = 0) As Single
        ' Passing SetsTotal skips recomputing the combination count; 0 means compute it.
        If SetsTotal = 0 Then SetsTotal = CInt(SubsetsTotalNumber(SampleSize, SetSize))
        ' For n=5 and r=2, SetsTotal is 10, and 2/5·10 = 4 gives 0.25.
        SubsetsCovarianceFactor = 1 / (SetSize / SampleSize * SetsTotal)
    End Function


    Public Shared Function WinExpect(ByVal WinProb As Single, ByVal ProlinePayoutOdds As Single) As Single
        Dim WinExpectL As Single
        ' The odds are applied to the win percentage directly; WinProb 55 with odds 1.9 gives
        ' 104.5 - 100 = 4.5.
        WinExpectL = WinProb * ProlinePayoutOdds - 100
        Return WinExpectL
    End Function

    Public Shared Function WinExpect(ByVal Winprob As Single, ByVal PushProb As Single, ByVal PayoutOdds As Single) As Single
        'use a push probability and scores below payoutOdds are considered to have a value of 1.0
        'pass percents as values between 0 and 100 not probs between 0 and 1.
        'Push probability lowers WinExpect; the more likely pushes are, the lower the WinExpect.
        'with pushProb = 0, this reduces to **normal** win expectation.
        Winprob /= 100
        PushProb /= 100
        ' Whatever is not a win or a push counts as a loss of the whole stake.
        Dim LossProb As Single = 1 - Winprob - PushProb
        Dim Winnings As Single = Winprob * (PayoutOdds - 1)
        Dim Losings As Single = LossProb
        ' Win 50, push 10 and odds 2 give 0.5·1 - 0.4 = 0.1, returned as 10.
        Dim WinExpectL As Single = (Winnings - Losings) * 100
        Return WinExpectL

    End Function
    Public Shared Function WinExpect(ByVal Winprob As Single, ByVal PushProb As Single, ByVal PayoutOdds As Single, ByVal PushPayout As Single) As Single
        'Usage: WinExpect = the expected winnings As a percent of investment.
        '      If negative, then this represents your expected loss.
        'Winprob = the probability that you win... i.e. 65.5
        'PayoutOdds = your payout odds. In other words, a payoutOdds = 3 equates to a 2:1 payout
        '             where a payoutOdds = 110 equates to a payout of -110... i.e. betting 110 to win 100
        'If a terminology Is a percent, whole number, then divide the percent by 100 to get
        'the actual probability value. For example, 65% Is equivalent to a probability of .65
        'NOTE: PushProb probability lowers WinExpect; the more likely pushes are, the lower the WinExpect.
        '      with PushProb = 0, this becomes essentially **normal** win expectation. PushPayout is
        '      generally given as 1.0, but it can also be defined as a negative Or that you get your bet back.
        'pass percents as values between 0 and 100 not probs between 0 and 1.
        Winprob /= 100
        PushProb /= 100
        ' Here PayoutOdds includes the returned stake, so the stake of 1 is subtracted once at the
        ' end.
        Dim Winnings As Single = Winprob * PayoutOdds
        Dim PushWins As Single = PushProb * PushPayout
        ' With win 50, push 10, odds 2 and push payout 1: 1.0 + 0.1 - 1 = 0.1, giving 10, the same
        ' as the three-argument overload.
        Dim WinExpectL As Single = (Winnings + PushWins - 1) * 100
        Return WinExpectL
    End Function

End Class
