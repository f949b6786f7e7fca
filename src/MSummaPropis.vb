''' <summary>
''' Turns a money amount into Russian text: the whole rubles are spelled out in words inside
''' parentheses, and the kopecks stay as two digits followed by the declined word. SummaString
''' rounds the amount to cents and pads it into a fixed 15-character string. It then cuts that
''' string into four three-digit groups and passes each group to TrStr, which builds the words for
''' 0–999 in masculine or feminine form. Each group's name (billion, million, thousand, ruble,
''' kopeck) is chosen from the group's last two digits by Russian plural agreement. KdStr spells a
''' two-digit number the same way and also yields a word for zero.
''' </summary>
Module MSummaPropis
    ''' <summary>
    ''' For 1234567.89 this returns "(один миллион двести тридцать четыре тысячи пятьсот шестьдесят
    ''' семь ) рублей  89 копеек". Amounts with more than twelve integer digits show a message box
    ''' and return the NumbWithRazryad result instead.
    ''' </summary>
    Function SummaString(ByVal Summa_ As Double) As String
        Dim Result As String
        Dim SummaS As String
        Dim Gene, Mill, Thou, Edint, DropS As String
        Dim Integs As String

        ' Multiplying by 100 and converting to Long rounds to whole kopecks, because CLng rounds
        ' halves to even. Dividing back leaves at most two decimals. CStr formats with the current
        ' culture, so the decimal separator may be a comma.
        SummaS = CStr(CLng(Summa_ * 100) / 100)
        ' Val reads only a period as a decimal separator, so the string goes through ReplaceSimb
        ' with the comma and period characters before Val reads it.
        SummaS = ReplaceSimb(SummaS, ","c, "."c)
        ' Val reads the number again, and Trim turns its Double result back into a string with
        ' culture formatting once more, which is why the separator call repeats on the next line.
        SummaS = Trim(Val(SummaS))
        SummaS = ReplaceSimb(SummaS, ","c, "."c)
        ' Whole amounts such as 25 become "25.00", so the last two characters hold the kopecks.
        If InStr(1, SummaS, ".") = 0 Then SummaS = SummaS + ".00"
        ' A single decimal digit, as in "25.5", leaves the period second from the end, and
        ' appending a zero gives "25.50".
        If Mid(SummaS, Len(SummaS) - 1, 1) = "." Then SummaS = SummaS + "0"
        ' Fifteen characters hold twelve integer digits, the period and two kopeck digits, so
        ' amounts of 1,000,000,000,000 and above are not spelled out.
        If Len(SummaS) > 15 Then
            MsgBox("Слишком длинное число.", MsgBoxStyle.Information, "TenderManClient")
            Result = NumbWithRazryad(Val(SummaS), 2, ".")
        Else
            ' дополнение SummaS нулями в начале до 15 - ти символов:
            While Len(SummaS) < 15
                ' After padding, the layout is fixed: characters 1-3 hold billions, 4-6 millions,
                ' 7-9 thousands, 10-12 rubles, 13 the period and 14-15 kopecks. For example,
                ' 1234567.89 becomes "000001234567.89".
                SummaS = "0" + SummaS
            End While
            ' Гены рублевые
            Gene = TrStr(Left(SummaS, 3), 0)
            If Gene <> "" Then
                ' The group name agrees with the last digit unless the middle digit is 1. An
                ' ending of 1 takes the nominative singular, 2-4 the genitive singular, and 0, 5-9
                ' or any 11-19 the genitive plural. For example, "021" gives "миллиард" and "011"
                ' gives "миллиардов".
                Select Case Right(Left(SummaS, 3), 1)
                    Case "0" : Gene = Gene + "миллиардов "
                    Case "1" : If Mid(Left(SummaS, 3), 2, 1) = "1" Then Gene = Gene + "миллиардов " Else Gene = Gene + "миллиард "
                    Case "2" : If Mid(Left(SummaS, 3), 2, 1) = "1" Then Gene = Gene + "миллиардов " Else Gene = Gene + "миллиарда "
                    Case "3" : If Mid(Left(SummaS, 3), 2, 1) = "1" Then Gene = Gene + "миллиардов " Else Gene = Gene + "миллиарда "
                    Case "4" : If Mid(Left(SummaS, 3), 2, 1) = "1" Then Gene = Gene + "миллиардов " Else Gene = Gene + "миллиарда "
                    Case Else : Gene = Gene + "миллиардов "
                End Select
            End If
            ' Миллионы рублевые
            Mill = TrStr(Mid(SummaS, 4, 3), 0)
            If Mill <> "" Then
                ' Same agreement rule as for the billions, applied to characters 4-6.
                Select Case Right(Mid(SummaS, 4, 3), 1)
                    Case "0" : Mill = Mill + "миллионов "
                    Case "1" : If Mid(Mid(SummaS, 4, 3), 2, 1) = "1" Then Mill = Mill + "миллионов " Else Mill = Mill + "миллион "
                    Case "2" : If Mid(Mid(SummaS, 4, 3), 2, 1) = "1" Then Mill = Mill + "миллионов " Else Mill = Mill + "миллиона "
                    Case "3" : If Mid(Mid(SummaS, 4, 3), 2, 1) = "1" Then Mill = Mill + "миллионов " Else Mill = Mill + "миллиона "
                    Case "4" : If Mid(Mid(SummaS, 4, 3), 2, 1) = "1" Then Mill = Mill + "миллионов " Else Mill = Mill + "миллиона "
                    Case Else : Mill = Mill + "миллионов "
                End Select
            End If
            ' Тысячи рублевые
            Thou = TrStr(Mid(SummaS, 7, 3), 1)
            If Thou <> "" Then
                Select Case Right(Mid(SummaS, 7, 3), 1)
                    Case "0" : Thou = Thou + "тысяч "
                    Case "1" : If Mid(Mid(SummaS, 7, 3), 2, 1) = "1" Then Thou = Thou + "тысяч " Else Thou = Thou + "тысяча "
                    Case "2" : If Mid(Mid(SummaS, 7, 3), 2, 1) = "1" Then Thou = Thou + "тысяч " Else Thou = Thou + "тысячи "
                    Case "3" : If Mid(Mid(SummaS, 7, 3), 2, 1) = "1" Then Thou = Thou + "тысяч " Else Thou = Thou + "тысячи "
                    Case "4" : If Mid(Mid(SummaS, 7, 3), 2, 1) = "1" Then Thou = Thou + "тысяч " Else Thou = Thou + "тысячи "
                    Case Else : Thou = Thou + "тысяч "
                End Select
            End If
            ' Единицы рублевые
            Edint = TrStr(Mid(SummaS, 10, 3), 0)
            ' Kopecks are shown as their two digits, not in words, with a space on each side.
            DropS = " " + Right(SummaS, 2) + " "
            ' When every group is empty the integer part is zero, so 0.45 yields "(ноль ) рублей
            ' 45 копеек".
            If Len(Gene + Mill + Thou + Edint) = 0 Then
                Integs = "(ноль "
            Else
                Integs = "(" + Gene + Mill + Thou + Edint
            End If
            ' Character 11 is the tens digit of the rubles and character 12 the units digit.
            ' Outside the teens, the ruble word follows the units digit.
            If Val(Mid(SummaS, 11, 1)) <> 1 Then
                Select Case Mid(SummaS, 12, 1)
                    Case "0" : Integs = Integs + ") рублей "
                    Case "1" : Integs = Integs + ") рубль "
                    Case "2" : Integs = Integs + ") рубля "
                    Case "3" : Integs = Integs + ") рубля "
                    Case "4" : Integs = Integs + ") рубля "
                    Case Else : Integs = Integs + ") рублей "
                End Select
            End If
            ' When the tens digit is 1, the block above is skipped and this one supplies the
            ' closing parenthesis and "рублей". Because the two conditions exclude each other,
            ' exactly one ending is appended.
            Select Case Mid(SummaS, 11, 2)
                Case "10", "11", "12", "13", "14", "15", "16", "17", "18", "19" : Integs = Integs + ") рублей "
            End Select
            ' обрабатываем копейки:
            ' от 10 до 19 и заканчивающиеся на 9 - "копеек"
            If Val(Mid(SummaS, 14, 1)) <> 1 Then
                Select Case Right(SummaS, 1)
                    Case "0" : DropS = DropS + "копеек"
                    Case "1" : DropS = DropS + "копейка"
                    Case "2" : DropS = DropS + "копейки"
                    Case "3" : DropS = DropS + "копейки"
                    Case "4" : DropS = DropS + "копейки"
                    Case Else : DropS = DropS + "копеек"
                End Select
            End If
            Select Case Right(SummaS, 2)
                Case "10", "11", "12", "13", "14", "15", "16", "17", "18", "19" : DropS = DropS + "копеек"
            End Select
            Result = Integs + DropS
            Result = UCase(Left(Result, 1)) + Right(Result, Len(Result) - 1)
        End If

        Return Result

    End Function

    ''' <summary>
    ''' Spells a three-digit string as words, each followed by a space, in masculine (Rod = 0) or
    ''' feminine form. The two branches differ only in the forms for 1 and 2. Callers pass exactly
    ''' three digit characters, and "000" yields an empty string, which SummaString uses to detect
    ''' an empty group.
    ''' </summary>
    Private Function TrStr(ByVal Triada As String, ByVal Rod As Integer) As String
        ' Triada - значение трёхзначного числа
        ' Rod = 0 - мужской род,
        ' Rod = 1 - женский род.
        Dim Result As String
        Result = ""

        If Rod = 0 Then
            ' The first digit gives the hundreds word, and a zero adds nothing.
            Select Case Left(Triada, 1)
                Case "1" : Result = Result + "сто "
                Case "2" : Result = Result + "двести "
                Case "3" : Result = Result + "триста "
                Case "4" : Result = Result + "четыреста "
                Case "5" : Result = Result + "пятьсот "
                Case "6" : Result = Result + "шестьсот "
                Case "7" : Result = Result + "семьсот "
                Case "8" : Result = Result + "восемьсот "
                Case "9" : Result = Result + "девятьсот "
            End Select
            ' Tens words start at 2 because 10-19 are single words, handled by the two-digit match
            ' further down.
            Select Case Mid(Triada, 2, 1)
                Case "2" : Result = Result + "двадцать "
                Case "3" : Result = Result + "тридцать "
                Case "4" : Result = Result + "сорок "
                Case "5" : Result = Result + "пятьдесят "
                Case "6" : Result = Result + "шестьдесят "
                Case "7" : Result = Result + "семьдесят "
                Case "8" : Result = Result + "восемьдесят "
                Case "9" : Result = Result + "девяносто "
            End Select
            ' A units word is added here only after a tens word. Otherwise the last two characters
            ' are matched as a whole below, which covers 01-09 and 10-19, while 00 adds nothing.
            ' For example, "215" gives "двести пятнадцать " and "340" gives "триста сорок ".
            If Val(Mid(Triada, 2, 1)) > 1 Then
                Select Case Right(Triada, 1)
                    Case "1" : Result = Result + "один "
                    Case "2" : Result = Result + "два "
                    Case "3" : Result = Result + "три "
                    Case "4" : Result = Result + "четыре "
                    Case "5" : Result = Result + "пять "
                    Case "6" : Result = Result + "шесть "
                    Case "7" : Result = Result + "семь "
                    Case "8" : Result = Result + "восемь "
                    Case "9" : Result = Result + "девять "
                End Select
            End If
            Select Case Right(Triada, 2)
                Case "01" : Result = Result + "один "
                Case "02" : Result = Result + "два "
                Case "03" : Result = Result + "три "
                Case "04" : Result = Result + "четыре "
                Case "05" : Result = Result + "пять "
                Case "06" : Result = Result + "шесть "
                Case "07" : Result = Result + "семь "
                Case "08" : Result = Result + "восемь "
                Case "09" : Result = Result + "девять "
                Case "10" : Result = Result + "десять "
                Case "11" : Result = Result + "одиннадцать "
                Case "12" : Result = Result + "двенадцать "
                Case "13" : Result = Result + "тринадцать "
                Case "14" : Result = Result + "четырнадцать "
                Case "15" : Result = Result + "пятнадцать "
                Case "16" : Result = Result + "шестнадцать "
                Case "17" : Result = Result + "семнадцать "
                Case "18" : Result = Result + "восемнадцать "
                Case "19" : Result = Result + "девятнадцать "
            End Select
        Else
            ' The feminine branch follows the same steps as the masculine one, changing only 1 and
            ' 2 to одна and две.
            Select Case Left(Triada, 1)
                Case "1" : Result = Result + "сто "
                Case "2" : Result = Result + "двести "
                Case "3" : Result = Result + "триста "
                Case "4" : Result = Result + "четыреста "
                Case "5" : Result = Result + "пятьсот "
                Case "6" : Result = Result + "шестьсот "
                Case "7" : Result = Result + "семьсот "
                Case "8" : Result = Result + "восемьсот "
                Case "9" : Result = Result + "девятьсот "
            End Select
            Select Case Mid(Triada, 2, 1)
                Case "2" : Result = Result + "двадцать "
                Case "3" : Result = Result + "тридцать "
                Case "4" : Result = Result + "сорок "
                Case "5" : Result = Result + "пятьдесят "
                Case "6" : Result = Result + "шестьдесят "
                Case "7" : Result = Result + "семьдесят "
                Case "8" : Result = Result + "восемьдесят "
                Case "9" : Result = Result + "девяносто "
            End Select
            If Val(Mid(Triada, 2, 1)) > 1 Then
                Select Case Right(Triada, 1)
                    Case "1" : Result = Result + "одна "
                    Case "2" : Result = Result + "две "
                    Case "3" : Result = Result + "три "
                    Case "4" : Result = Result + "четыре "
                    Case "5" : Result = Result + "пять "
                    Case "6" : Result = Result + "шесть "
                    Case "7" : Result = Result + "семь "
                    Case "8" : Result = Result + "восемь "
                    Case "9" : Result = Result + "девять "
                End Select
            End If
            Select Case Right(Triada, 2)
                Case "01" : Result = Result + "одна "
                Case "02" : Result = Result + "две "
                Case "03" : Result = Result + "три "
                Case "04" : Result = Result + "четыре "
                Case "05" : Result = Result + "пять "
                Case "06" : Result = Result + "шесть "
                Case "07" : Result = Result + "семь "
                Case "08" : Result = Result + "восемь "
                Case "09" : Result = Result + "девять "
                Case "10" : Result = Result + "десять "
                Case "11" : Result = Result + "одиннадцать "
                Case "12" : Result = Result + "двенадцать "
                Case "13" : Result = Result + "тринадцать "
                Case "14" : Result = Result + "четырнадцать "
                Case "15" : Result = Result + "пятнадцать "
                Case "16" : Result = Result + "шестнадцать "
                Case "17" : Result = Result + "семнадцать "
                Case "18" : Result = Result + "восемнадцать "
                Case "19" : Result = Result + "девятнадцать "
            End Select
        End If

        Return Result

    End Function

    ''' <summary>
    ''' Spells a two-digit kopeck string in words like TrStr but without hundreds, and unlike TrStr
    ''' it returns "ноль " for "00". Rod again selects the masculine or feminine forms for 1 and 2.
    ''' </summary>
    Private Function KdStr(ByVal Kopeiki As String, ByVal Rod As Integer) As String
        ' Kopeiki - значение двухзначного числа (копеек)
        ' Rod = 0 - мужской род,
        ' Rod = 1 - женский род.
        Dim Result As String
        Result = ""

        If Rod = 0 Then
            Select Case Left(Kopeiki, 1)
                Case "2" : Result = Result + "двадцать "
                Case "3" : Result = Result + "тридцать "
                Case "4" : Result = Result + "сорок "
                Case "5" : Result = Result + "пятьдесят "
                Case "6" : Result = Result + "шестьдесят "
                Case "7" : Result = Result + "семьдесят "
                Case "8" : Result = Result + "восемьдесят "
                Case "9" : Result = Result + "девяносто "
            End Select
            ' Units are added only after a tens word of 20 or more, and 00-19 are matched as whole
            ' strings below. For example, "07" gives "семь " and "35" gives "тридцать пять ".
            If Val(Left(Kopeiki, 1)) > 1 Then
                Select Case Right(Kopeiki, 1)
                    Case "1" : Result = Result + "один "
                    Case "2" : Result = Result + "два "
                    Case "3" : Result = Result + "три "
                    Case "4" : Result = Result + "четыре "
                    Case "5" : Result = Result + "пять "
                    Case "6" : Result = Result + "шесть "
                    Case "7" : Result = Result + "семь "
                    Case "8" : Result = Result + "восемь "
                    Case "9" : Result = Result + "девять "
                End Select
            Else
                ' The whole argument is matched, so it must be exactly two characters; a
                ' one-character value such as "7" matches no case and adds nothing.
                Select Case Kopeiki
                    Case "00" : Result = Result + "ноль "
                    Case "01" : Result = Result + "один "
                    Case "02" : Result = Result + "два "
                    Case "03" : Result = Result + "три "
                    Case "04" : Result = Result + "четыре "
                    Case "05" : Result = Result + "пять "
                    Case "06" : Result = Result + "шесть "
                    Case "07" : Result = Result + "семь "
                    Case "08" : Result = Result + "восемь "
                    Case "09" : Result = Result + "девять "
                    Case "10" : Result = Result + "десять "
                    Case "11" : Result = Result + "одиннадцать "
                    Case "12" : Result = Result + "двенадцать "
                    Case "13" : Result = Result + "тринадцать "
                    Case "14" : Result = Result + "четырнадцать "
                    Case "15" : Result = Result + "пятнадцать "
                    Case "16" : Result = Result + "шестнадцать "
                    Case "17" : Result = Result + "семнадцать "
                    Case "18" : Result = Result + "восемьнадцать "
                    Case "19" : Result = Result + "девятнадцать "
                End Select
            End If
        Else
            ' The feminine branch has the same structure, with одна and две for 1 and 2.
            Select Case Left(Kopeiki, 1)
                Case "2" : Result = Result + "двадцать "
                Case "3" : Result = Result + "тридцать "
                Case "4" : Result = Result + "сорок "
                Case "5" : Result = Result + "пятьдесят "
                Case "6" : Result = Result + "шестьдесят "
                Case "7" : Result = Result + "семьдесят "
                Case "8" : Result = Result + "восемьдесят "
                Case "9" : Result = Result + "девяносто "
            End Select
            If Val(Left(Kopeiki, 1)) > 1 Then
                Select Case Right(Kopeiki, 1)
                    Case "1" : Result = Result + "одна "
                    Case "2" : Result = Result + "две "
                    Case "3" : Result = Result + "три "
                    Case "4" : Result = Result + "четыре "
                    Case "5" : Result = Result + "пять "
                    Case "6" : Result = Result + "шесть "
                    Case "7" : Result = Result + "семь "
                    Case "8" : Result = Result + "восемь "
                    Case "9" : Result = Result + "девять "
                End Select
            Else
                Select Case Kopeiki
                    Case "00" : Result = Result + "ноль "
                    Case "01" : Result = Result + "одна "
                    Case "02" : Result = Result + "две "
                    Case "03" : Result = Result + "три "
                    Case "04" : Result = Result + "четыре "
                    Case "05" : Result = Result + "пять "
                    Case "06" : Result = Result + "шесть "
                    Case "07" : Result = Result + "семь "
                    Case "08" : Result = Result + "восемь "
                    Case "09" : Result = Result + "девять "
                    Case "10" : Result = Result + "десять "
                    Case "11" : Result = Result + "одиннадцать "
                    Case "12" : Result = Result + "двенадцать "
                    Case "13" : Result = Result + "тринадцать "
                    Case "14" : Result = Result + "четырнадцать "
                    Case "15" : Result = Result + "пятнадцать "
                    Case "16" : Result = Result + "шестнадцать "
                    Case "17" : Result = Result + "семнадцать "
                    Case "18" : Result = Result + "восемьнадцать "
                    Case "19" : Result = Result + "девятнадцать "
                End Select
            End If
        End If

        Return Result

    End Function
End Module
