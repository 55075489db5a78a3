' Spells a Decimal amount as Devanagari number words, using lakh-style grouping for the whole part
' and spelling the two fractional digits as paisa. ConvertDecimal is the only entry point. It
' splits the amount's text into one-character strings, counts the whole-number digits, and picks a
' Select arm. That arm hands single digits or two-digit pairs to the private lookup functions and
' joins their results from the highest place down; arms 0 to 7 then append ConvertPaisa's result.
' Every helper is a stateless Select over exact string keys, so a key it does not list yields an
' empty string, which is how zero places drop out of the text. Eight whole digits give one fixed
' word, and any other count outside 0 to 7 gives a second one.
Option Explicit On
Option Strict On

''' <summary>
''' NotInheritable, with only Shared members and no fields, so it holds no state and calls do not
''' depend on each other's order.
''' </summary>
Friend NotInheritable Class NumberSpeller

#Region "Methods"

    ''' <summary>
    ''' Returns the words for the whole part followed by the paisa words, choosing the arm by how
    ''' many whole-number digits the amount's text has.
    ''' </summary>
    Friend Shared Function ConvertDecimal(ByVal amount As Decimal) As String

        Dim result As String = String.Empty

        Dim digits As New List(Of String)
        ' Relies on ToString producing the digits, one separator character, then exactly two
        ' fractional digits, as a Decimal with scale 2 such as 1234.50D does; the separator comes
        ' from the current culture but is only counted here.
        Dim chars() As Char = amount.ToString.ToCharArray
        Dim position As Integer

        ' Each character, separator included, becomes its own one-character string so the helpers
        ' can match it against their string keys.
        For index As Integer = 0 To chars.Length - 1
            digits.Add(chars(index).ToString)
        Next

        ' Subtracting the separator and the two fractional digits leaves the count of whole-number
        ' digits: "1234.50" has seven entries, so position is 4.
        position = digits.Count - 3

        ' A leading zero is not spoken: "0.45" gives position 1, reduced to 0, so amounts under
        ' one take the paisa-only arm.
        If digits(0) = "0" Then position -= 1

        Select Case position
            ' For "0.45" this yields the prefix followed by ConvertTens("45"), reached through
            ' ConvertPaisa.
            Case 0 : result = "और " & ConvertPaisa(digits)
            ' One whole digit, e.g. "7.25": ConvertOnes("7"), then the paisa for "25".
            Case 1 : result = ConvertOnes(digits(0)) & ConvertPaisa(digits)
            Case 2
                ' Two whole digits form one key for ConvertTens, e.g. "45.10" gives "45", with
                ' paisa "10".
                Dim tens As String = digits(0) & digits(1)
                result = ConvertTens(tens) & ConvertPaisa(digits)
            Case 3
                ' "345.00" gives hundreds digit "3" and pair "45". ConvertPaisa still adds text
                ' because its "0" arm has an entry for a second "0".
                Dim tens As String = digits(1) & digits(2)
                result = ConvertHundreds(digits(0)) & ConvertTens(tens) & ConvertPaisa(digits)
            Case 4
                ' The thousands place holds a single digit here, so ConvertThousand takes it
                ' alone: "1234.50" gives "1", hundreds "2", pair "34" and paisa "50".
                Dim tens As String = digits(2) & digits(3)
                result = ConvertThousand(digits(0)) & ConvertHundreds(digits(1)) & ConvertTens(tens) & ConvertPaisa(digits)
            Case 5
                ' "12345.67" gives thousands pair "12", hundreds digits(2) = "3" and pair "45";
                ' index 5 is the separator and is skipped.
                Dim thousands As String = digits(0) & digits(1)
                Dim tens As String = digits(3) & digits(4)
                result = ConvertThousands(thousands) & ConvertHundreds(digits(2)) & ConvertTens(tens) & ConvertPaisa(digits)
            Case 6
                ' The lakh digit is digits(0), so "123456.78" gives pair "23", hundreds "4" and
                ' tens "56". When the pair is "00", as in "100250.00", ConvertThousands adds
                ' nothing and the text goes from lakh straight to the "2" hundreds.
                Dim thousands As String = digits(1) & digits(2)
                Dim tens As String = digits(4) & digits(5)

                ' Only the isRound flag differs between the two branches; the rest of the string
                ' is built the same way in both.
                If digits(1) = "0" And digits(2) = "0" Then
                    result = ConvertLakh(digits(0), True) & ConvertThousands(thousands) & ConvertHundreds(digits(3)) & ConvertTens(tens) & ConvertPaisa(digits)
                Else
                    result = ConvertLakh(digits(0), False) & ConvertThousands(thousands) & ConvertHundreds(digits(3)) & ConvertTens(tens) & ConvertPaisa(digits)
                End If

            Case 7
                ' "1234567.89" gives ConvertTens("12") and the lakh word, then thousands pair
                ' "34", hundreds "5", pair "67" and paisa "89".
                Dim tenLakh As String = digits(0)
                Dim thousands As String = digits(2) & digits(3)
                Dim tens As String = digits(5) & digits(6)

                ' The ten-lakh and lakh digits are spelled as one two-digit number before lakh.
                result = ConvertTens(tenLakh & digits(1)) & " लाख" & ConvertThousands(thousands) & ConvertHundreds(digits(4)) & ConvertTens(tens) & ConvertPaisa(digits)

            ' Eight whole digits, from 10000000 upward, return this word alone with no paisa.
            Case 8 : result = "अशँख्य" 'Asankhya
            ' Reached for nine or more whole digits and for text too short to give position 0,
            ' such as "45" from a Decimal with no fractional digits (2 - 3 = -1).
            Case Else : result = "अनन्त" 'Ananta

        End Select

        Return result

    End Function

    ''' <summary>
    ''' Spells the last two list entries as the paisa. In arms 0 to 7 of ConvertDecimal the list
    ''' holds at least three entries, so both indexes below are in range.
    ''' </summary>
    Private Shared Function ConvertPaisa(ByVal digits As List(Of String)) As String

        Dim result As String = String.Empty
        Dim lastIndex As Integer = digits.Count - 1
        ' The first fractional digit; digits(lastIndex) is the second.
        Dim tens As String = digits(lastIndex - 1)

        ' From ten upward the paisa use the same two-digit words as the rupee tens.
        If tens <> "0" Then Return ConvertTens(tens & digits(lastIndex))

        Select Case tens
            Case "1"
                Dim units As String = digits(lastIndex)
                Select Case units
                    Case "1" : result &= "एक"
                    Case "2" : result &= "दुई"
                    Case "3" : result &= "तीन"
                    Case "4" : result &= "चार"
                    Case "5" : result &= "पाँच"
                    Case "6" : result &= "छ"
                    Case "7" : result &= "सात"
                    Case "8" : result &= "आठ"
                    Case "9" : result &= "नौ"
                    Case "0" : result &= "दश"
                End Select

            Case "2"
                Dim units As String = digits(lastIndex)
                Select Case units
                    Case "1" : result &= "एघार"
                    Case "2" : result &= "बाह्र"
                    Case "3" : result &= "तेह्र"
                    Case "4" : result &= "चौध्र"
                    Case "5" : result &= "पन्ध्र"
                    Case "6" : result &= "सोह्र"
                    Case "7" : result &= "सत्र"
                    Case "8" : result &= "अठार"
                    Case "9" : result &= "एक्काइस"
                    Case "0" : result &= "ह्र"
                End Select

            Case "3"
                Dim units As String = digits(lastIndex)
                Select Case units
                    Case "1" : result &= "एक्काइस"
                    Case "2" : result &= "बाइस"
                    Case "3" : result &= "तेइस"
                    Case "4" : result &= "चौबिस"
                    Case "5" : result &= "पच्चिस"
                    Case "6" : result &= "छब्बिस"
                    Case "7" : result &= "सत्ताइस"
                    Case "8" : result &= "अठ्ठाइस"
                    Case "9" : result &= "उनन्तिस"
                    Case "0" : result &= "तिस"
                End Select

            Case "4"
                Dim units As String = digits(lastIndex)
                Select Case units
                    Case "1" : result &= "एकतिस"
                    Case "2" : result &= "बत्तिस"
                    Case "3" : result &= "तेत्तिस"
                    Case "4" : result &= "चौतिस"
                    Case "5" : result &= "पैतिस"
                    Case "6" : result &= "छतिस"
                    Case "7" : result &= "सतत्तिस"
                    Case "8" : result &= "अठतिस"
                    Case "9" : result &= "उनन्चालिस"
                    Case "0" : result &= "चालिस"
                End Select

            Case "5"
                Dim units As String = digits(lastIndex)
                Select Case units
                    Case "1" : result &= "एकचालिस"
                    Case "2" : result &= "बयालिस"
                    Case "3" : result &= "त्रीचालिस"
                    Case "4" : result &= "चवालिस"
                    Case "5" : result &= "पैतालिस"
                    Case "6" : result &= "छयालिस"
                    Case "7" : result &= "सयालिस"
                    Case "8" : result &= "अठचालिस"
                    Case "9" : result &= "उनन्पचास"
                    Case "0" : result &= "पचास"
                End Select

            Case "6"
                Dim units As String = digits(lastIndex)
                Select Case units
                    Case "1" : result &= "एकाउन्न"
                    Case "2" : result &= "बाउन्न"
                    Case "3" : result &= "त्रीपन्न"
                    Case "4" : result &= "चवन्न"
                    Case "5" : result &= "पन्चाउन्न"
                    Case "6" : result &= "छपन्न"
                    Case "7" : result &= "सन्ताउन्न"
                    Case "8" : result &= "अन्ठाउन्न"
                    Case "9" : result &= "उनन्साठी"
                    Case "0" : result &= "साठी"
                End Select

            Case "7"
                Dim units As String = digits(lastIndex)
                Select Case units
                    Case "1" : result &= "एकसट्ठी"
                    Case "2" : result &= "बयसट्ठी"
                    Case "3" : result &= "त्रीसट्ठी"
                    Case "4" : result &= "चौंसट्ठी"
                    Case "5" : result &= "पैंसट्ठी"
                    Case "6" : result &= "छयसट्ठी"
                    Case "7" : result &= "सतसट्ठी"
                    Case "8" : result &= "अठसट्ठी"
                    Case "9" : result &= "उनन्सत्तरी"
                    Case "0" : result &= "सत्तरी"
                End Select

            Case "8"
                Dim units As String = digits(lastIndex)
                Select Case units
                    Case "1" : result &= "एकहत्तर"
                    Case "2" : result &= "बयहत्तर"
                    Case "3" : result &= "त्रीहत्तर"
                    Case "4" : result &= "चौहत्तर"
                    Case "5" : result &= "पचहत्तर"
                    Case "6" : result &= "छयहत्तर"
                    Case "7" : result &= "सतहत्तर"
                    Case "8" : result &= "अठहत्तर"
                    Case "9" : result &= "उनन्असी"
                    Case "0" : result &= "असी"
                End Select

            Case "9"
                Dim units As String = digits(lastIndex)
                Select Case units
                    Case "1" : result &= "एकासी"
                    Case "2" : result &= "बयासी"
                    Case "3" : result &= "त्रीयासी"
                    Case "4" : result &= "चौरासी"
                    Case "5" : result &= "पचासी"
                    Case "6" : result &= "छयासी"
                    Case "7" : result &= "सतासी"
                    Case "8" : result &= "अठासी"
                    Case "9" : result &= "उनन्नब्बे"
                    Case "0" : result &= "नब्बे"
                End Select

            ' With a zero tens digit only the units digit is spelled, so "05" gives a single-digit
            ' word and "00" gives its own word rather than the empty string that ConvertTens("00")
            ' returns.
            Case "0"
                Dim units As String = digits(lastIndex)
                Select Case units
                    Case "1" : result &= "एक"
                    Case "2" : result &= "दुई"
                    Case "3" : result &= "तीन"
                    Case "4" : result &= "चार"
                    Case "5" : result &= "पाँच"
                    Case "6" : result &= "छ"
                    Case "7" : result &= "सात"
                    Case "8" : result &= "आठ"
                    Case "9" : result &= "नौ"
                    Case "0" : result &= "शुन्य"
                End Select

        End Select

        Return result

    End Function

    ''' <summary>
    ''' Spells one whole digit for the one-digit arm; "0" maps to the same prefix text that
    ''' ConvertDecimal puts before the paisa of amounts under one, and any input not listed returns
    ''' empty.
    ''' </summary>
    Private Shared Function ConvertOnes(ByVal digit As String) As String

        Dim result As String = String.Empty
        Select Case digit
            Case "1" : result &= "एक"
            Case "2" : result &= "दुई"
            Case "3" : result &= "तीन"
            Case "4" : result &= "चार"
            Case "5" : result &= "पाँच"
            Case "6" : result &= "छ"
            Case "7" : result &= "सात"
            Case "8" : result &= "आठ"
            Case "9" : result &= "नौ"
            Case "0" : result &= "और "
        End Select
        Return result

    End Function

    ''' <summary>
    ''' Looks up a two-character key from "00" to "99". The keys are exact strings, so arm order
    ''' does not matter. "00" adds nothing, so a zero pair drops out, and a key of any other length
    ''' matches no arm and returns empty. Serves both the rupee pair and paisa from ten upward.
    ''' </summary>
    Private Shared Function ConvertTens(ByVal number As String) As String

        Dim result As String = String.Empty

        Select Case number
            Case "00" : result &= ""
            Case "01" : result &= "एक"
            Case "02" : result &= "दुई"
            Case "03" : result &= "तीन"
            Case "04" : result &= "चार"
            Case "05" : result &= "पाँच"
            Case "06" : result &= "छ"
            Case "07" : result &= "सात"
            Case "08" : result &= "आठ"
            Case "09" : result &= "नौ"
            Case "10" : result &= "दश"
            Case "20" : result &= "बीस"
            Case "30" : result &= "तीस"
            Case "40" : result &= "चालीस"
            Case "50" : result &= "पचास"
            Case "60" : result &= "साठी"
            Case "70" : result &= "सत्तरी"
            Case "22" : result &= "बाईस"
            Case "23" : result &= "तेईस"
            Case "24" : result &= "चौबिस"
            Case "25" : result &= "पच्चिस"
            Case "26" : result &= "छब्बिस"
            Case "27" : result &= "सत्ताइस"
            Case "28" : result &= "अठाइस"
            Case "29" : result &= "उनन्तीस"
            Case "21" : result &= "एक्काइस"
            Case "11" : result &= "एघार"
            Case "12" : result &= "बाह्र"
            Case "13" : result &= "तेह्र"
            Case "14" : result &= "चौध्र"
            Case "15" : result &= "पन्ध्र"
            Case "16" : result &= "सोह्र"
            Case "17" : result &= "सत्र"
            Case "18" : result &= "अठार"
            Case "19" : result &= "उनन्नाइस"
            Case "32" : result &= "बत्तीस"
            Case "33" : result &= "तेत्तीस"
            Case "34" : result &= "चौतीस"
            Case "35" : result &= "पैंतीस"
            Case "36" : result &= "छतीस"
            Case "37" : result &= "सतत्तीस"
            Case "38" : result &= "अठतीस"
            Case "39" : result &= "उनन्चालीस"
            Case "31" : result &= "एकतीस"
            Case "42" : result &= "बयालीस"
            Case "43" : result &= "त्रीयालीस"
            Case "44" : result &= "चवालीस"
            Case "45" : result &= "पैतालीस"
            Case "46" : result &= "छयालीस"
            Case "47" : result &= "सयालीस"
            Case "48" : result &= "अठचालीस"
            Case "49" : result &= "उनन्पचास"
            Case "41" : result &= "एकचालीस"
            Case "52" : result &= "बाउन्न"
            Case "53" : result &= "त्रीपन्न"
            Case "54" : result &= "चवन्न"
            Case "55" : result &= "पच्चपन्न"
            Case "56" : result &= "छपन्न"
            Case "57" : result &= "सन्तावन्न"
            Case "58" : result &= "अन्ठाउन्न"
            Case "59" : result &= "उनन्साठी"
            Case "51" : result &= "एकाउन्न"
            Case "62" : result &= "बयसट्ठी"
            Case "63" : result &= "त्रीसट्ठी"
            Case "64" : result &= "चौंसट्ठी"
            Case "65" : result &= "पैंसट्ठी"
            Case "66" : result &= "छयसट्ठी"
            Case "67" : result &= "सतसट्ठी"
            Case "68" : result &= "अठसठ्ठी"
            Case "69" : result &= "उनन्सत्तरी"
            Case "61" : result &= "एकसट्ठी"
            Case "72" : result &= "बयहत्तर"
            Case "73" : result &= "त्रीहत्तर"
            Case "74" : result &= "चौहत्तर"
            Case "75" : result &= "पच्चहत्तर"
            Case "76" : result &= "छयहत्तर"
            Case "77" : result &= "सतहत्तर"
            Case "78" : result &= "अठहत्तर"
            Case "79" : result &= "उनन्असी"
            Case "71" : result &= "एकहत्तर"
            Case "82" : result &= "बयासी"
            Case "83" : result &= "त्रीयासी"
            Case "84" : result &= "चौरासी"
            Case "85" : result &= "पच्चासी"
            Case "86" : result &= "छयासी"
            Case "87" : result &= "सतासी"
            Case "88" : result &= "अठासी"
            Case "89" : result &= "उनन्नव्वे"
            Case "81" : result &= "एकासी"
            Case "92" : result &= "ब्यानव्वे"
            Case "93" : result &= "त्रीनव्वे"
            Case "94" : result &= "चौरानव्वे"
            Case "95" : result &= "पचानव्वे"
            Case "96" : result &= "छयानव्वे"
            Case "97" : result &= "सन्तानव्वे"
            Case "98" : result &= "अन्ठानव्वे"
            Case "99" : result &= "उनन्सय"
            Case "91" : result &= "एकान्नव्वे"
            Case "80" : result &= "असी"
            Case "90" : result &= "नब्बे"

        End Select

        Return result

    End Function

    ''' <summary>
    ''' One digit becomes that digit's hundreds text; "0" returns empty, so "1045.00" goes from the
    ''' thousand straight to ConvertTens("45").
    ''' </summary>
    Private Shared Function ConvertHundreds(ByVal digit As String) As String

        Dim result As String = String.Empty

        Select Case digit
            Case "1" : result &= "सय"
            Case "2" : result &= "दुई सय"
            Case "3" : result &= "तीन सय"
            Case "4" : result &= "चार सय"
            Case "5" : result &= "पाँच सय"
            Case "6" : result &= "छ सय"
            Case "7" : result &= "सात सय"
            Case "8" : result &= "आठ सय"
            Case "9" : result &= "नौ सय"
            Case "0" : result &= ""
        End Select

        Return result

    End Function

    ''' <summary>
    ''' Called only by the four-digit arm, where the thousands place holds a single digit.
    ''' </summary>
    Private Shared Function ConvertThousand(ByVal digit As String) As String

        Dim result As String = String.Empty

        Select Case digit
            Case "1" : result &= "एक हजार"
            Case "2" : result &= "दुई हजार"
            Case "3" : result &= "तीन हजार"
            Case "4" : result &= "चार हजार"
            Case "5" : result &= "पाँच हजार"
            Case "6" : result &= "छ हजार"
            Case "7" : result &= "सात हजार"
            Case "8" : result &= "आठ हजार"
            Case "9" : result &= "नौ हजार"
            Case "0" : result &= "दश हजार"
        End Select

        Return result

    End Function

    ''' <summary>
    ''' Uses the same keys as ConvertTens with the thousand word appended, for the thousands pair in
    ''' the five-, six- and seven-digit arms. "00" returns empty, so round lakh amounts add no
    ''' thousands text.
    ''' </summary>
    Private Shared Function ConvertThousands(ByVal number As String) As String

        Dim result As String = String.Empty

        Select Case number
            Case "00" : result &= "" 'IF 4,5 ZERO (CORE)
            Case "01" : result &= "एक हजार"
            Case "02" : result &= "दुई हजार"
            Case "03" : result &= "तीन हजार"
            Case "04" : result &= "चार हजार"
            Case "05" : result &= "पाँच हजार"
            Case "06" : result &= "छ हजार"
            Case "07" : result &= "सात हजार"
            Case "08" : result &= "आठ हजार"
            Case "09" : result &= "नौ हजार"
            Case "10" : result &= "दश हजार"
            Case "20" : result &= "बीस हजार"
            Case "30" : result &= "तीस हजार"
            Case "40" : result &= "चालीस हजार"
            Case "50" : result &= "पचास हजार"
            Case "60" : result &= "साठी हजार"
            Case "70" : result &= "सत्तरी हजार"
            Case "22" : result &= "बाईस हजार"
            Case "23" : result &= "तेईस हजार"
            Case "24" : result &= "चौबिस हजार"
            Case "25" : result &= "पच्चिस हजार"
            Case "26" : result &= "छब्बिस हजार"
            Case "27" : result &= "सत्ताइस हजार"
            Case "28" : result &= "अठाइस हजार"
            Case "29" : result &= "उनन्तीस हजार"
            Case "21" : result &= "एक्काइस हजार"
            Case "11" : result &= "एघार हजार"
            Case "12" : result &= "बाह्र हजार"
            Case "13" : result &= "तेह्र हजार"
            Case "14" : result &= "चौध्र हजार"
            Case "15" : result &= "पन्ध्र हजार"
            Case "16" : result &= "सोह्र हजार"
            Case "17" : result &= "सत्र हजार"
            Case "18" : result &= "अठार हजार"
            Case "19" : result &= "उनन्नाइस हजार"
            Case "32" : result &= "बत्तीस हजार"
            Case "33" : result &= "तेत्तीस हजार"
            Case "34" : result &= "चौतीस हजार"
            Case "35" : result &= "पैंतीस हजार"
            Case "36" : result &= "छतीस हजार"
            Case "37" : result &= "सतत्तीस हजार"
            Case "38" : result &= "अठतीस हजार"
            Case "39" : result &= "उनन्चालीस हजार"
            Case "31" : result &= "एकतीस हजार"
            Case "42" : result &= "बयालीस हजार"
            Case "43" : result &= "त्रीयालीस हजार"
            Case "44" : result &= "चवालीस हजार"
            Case "45" : result &= "पैतालीस हजार"
            Case "46" : result &= "छयालीस हजार"
            Case "47" : result &= "सयालीस हजार"
            Case "48" : result &= "अठचालीस हजार"
            Case "49" : result &= "उनन्पचास हजार"
            Case "41" : result &= "एकचालीस हजार"
            Case "52" : result &= "बाउन्न हजार"
            Case "53" : result &= "त्रीपन्न हजार"
            Case "54" : result &= "चवन्न हजार"
            Case "55" : result &= "पच्चपन्न हजार"
            Case "56" : result &= "छपन्न हजार"
            Case "57" : result &= "सन्तावन्न हजार"
            Case "58" : result &= "अन्ठाउन्न हजार"
            Case "59" : result &= "उनन्साठी हजार"
            Case "51" : result &= "एकाउन्न हजार"
            Case "62" : result &= "बयसट्ठी हजार"
            Case "63" : result &= "त्रीसट्ठी हजार"
            Case "64" : result &= "चौंसट्ठी हजार"
            Case "65" : result &= "पैंसट्ठी हजार"
            Case "66" : result &= "छयसट्ठी हजार"
            Case "67" : result &= "सतसट्ठी हजार"
            Case "68" : result &= "अठसठ्ठी हजार"
            Case "69" : result &= "उनन्सत्तरी हजार"
            Case "61" : result &= "एकसट्ठी हजार"
            Case "72" : result &= "बयहत्तर हजार"
            Case "73" : result &= "त्रीहत्तर हजार"
            Case "74" : result &= "चौहत्तर हजार"
            Case "75" : result &= "पच्चहत्तर हजार"
            Case "76" : result &= "छयहत्तर हजार"
            Case "77" : result &= "सतहत्तर हजार"
            Case "78" : result &= "अठहत्तर हजार"
            Case "79" : result &= "उनन्असी हजार"
            Case "71" : result &= "एकहत्तर हजार"
            Case "82" : result &= "बयासी हजार"
            Case "83" : result &= "त्रीयासी हजार"
            Case "84" : result &= "चौरासी हजार"
            Case "85" : result &= "पच्चासी हजार"
            Case "86" : result &= "छयासी हजार"
            Case "87" : result &= "सतासी हजार"
            Case "88" : result &= "अठासी हजार"
            Case "89" : result &= "उनन्नव्वे हजार"
            Case "81" : result &= "एकासी हजार"
            Case "92" : result &= "ब्यानव्वे हजार"
            Case "93" : result &= "त्रीनव्वे हजार"
            Case "94" : result &= "चौरानव्वे हजार"
            Case "95" : result &= "पचानव्वे हजार"
            Case "96" : result &= "छयानव्वे हजार"
            Case "97" : result &= "सन्तानव्वे हजार"
            Case "98" : result &= "अन्ठानव्वे हजार"
            Case "99" : result &= "उनन्सय हजार"
            Case "91" : result &= "एकान्नव्वे हजार"
            Case "80" : result &= "असी हजार"
            Case "90" : result &= "नब्बे हजार"
        End Select

        Return result

    End Function

    ''' <summary>
    ''' isRound comes from ConvertDecimal and is True when the following thousands pair is "00".
    ''' Every digit returns the same text for either flag value.
    ''' </summary>
    Private Shared Function ConvertLakh(ByVal digit As String, ByVal isRound As Boolean) As String

        Dim result As String = String.Empty

        ' Takes the single lakh digit from the six-digit arm; "0" returns empty, and the
        ' seven-digit arm spells its lakh part through ConvertTens instead.
        Select Case digit
            Case "1" : If isRound = True Then result = "एक लाख" Else result = "एक लाख"
            Case "2" : If isRound = True Then result &= "दुई लाख" Else result = "दुई लाख"
            Case "3" : If isRound = True Then result = "तीन लाख" Else result = "तीन लाख"
            Case "4" : If isRound = True Then result = "चार लाख" Else result = "चार लाख"
            Case "5" : If isRound = True Then result = "पाँच लाख" Else result = "पाँच लाख"
            Case "6" : If isRound = True Then result = "छ लाख" Else result = "छ लाख"
            Case "7" : If isRound = True Then result = "सात लाख" Else result = "सात लाख"
            Case "8" : If isRound = True Then result = "आठ लाख" Else result = "आठ लाख"
            Case "9" : If isRound = True Then result = "नौ लाख" Else result = "नौ लाख"
            Case "0" : result = String.Empty
        End Select
        Return result

    End Function

#End Region

End Class
