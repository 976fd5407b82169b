' Turns a dollar amount from 1 to 999,999,999 into English words. Write_Num formats the amount as
' a right-justified 12-character string and slices it into fixed digit groups. Each group goes to
' Ten99 (0–99) or OneNine (one digit), and scale words are added between them. Both helpers return
' words with a trailing space, which Write_Num trims at the end.
Option Compare Text

Module DollText
  Function Write_Num(ByVal nDoll As Double) As String
    'US dollars
    Dim cDoll, cWork, cTenTB, cTenTM, cTenMB, cTenMM, cTenB, cTenM, cCent As String
    Dim cText As String = " "

    ' Amounts below 1 or above 999,999,999 return this single space.
    cDoll = cText.ToString 'for error condition
    'Format nDoll variable into a char variable
    cWork = Str(nDoll)

    cWork = cWork.ToString.Trim

    'right justify
    If cWork.ToString.Length < 12 Then cWork = Space(12 - cWork.ToString.Length) & cWork

    'put in the right decimals
    If InStr(1, cWork, ".") > 0 Then
      cCent = Mid$(cWork.ToString(), InStr(cWork.ToString(), ".") + 1)
      cCent = cCent.ToString.Trim
      ' Add 0 on single digit numbers
      If cCent.ToString.Length = 1 Then cWork = cWork & "0"
    Else
      ' Whole amounts get .00 and one-digit cents get a trailing 0, so the value ends in a dot and
      ' two cent digits before the second right-justify.
      cWork = cWork & ".00"
    End If

    cWork = cWork.ToString.Trim

    'right justify
    If cWork.ToString.Length < 12 Then cWork = Space((12 - cWork.ToString.Length)) & cWork.ToString()

    'get all the pieces 
    cTenTB = Mid$(cWork, 1, 1).ToString.Trim
    cTenTM = Mid$(cWork, 2, 2).ToString.Trim
    cTenMB = Mid$(cWork, 4, 1).ToString.Trim
    cTenMM = Mid$(cWork, 5, 2).ToString.Trim
    cTenB = Mid$(cWork, 7, 1).ToString.Trim
    cTenM = Mid$(cWork, 8, 2).ToString.Trim
    cCent = Mid$(cWork, 11, 2).ToString.Trim

    ' Example: 1234.45 becomes "     1234.45", giving thousands 1, hundreds 2, tens-units 34 and
    ' cents 45, which produce One Thousand Two Hundred and Thirty Four Dollars and Forty Five
    ' Cents.
    If Not (nDoll > 999999999 Or nDoll < 1) Then
      'take care of 100 million
      If cTenTB.ToString.Trim.Length > 0 Then cText = OneNine(cTenTB.ToString) & "Hundred " 'hunM

      'take care of millions
      If cTenTB.ToString.Trim.Length > 0 Or cTenTM.ToString.Trim.Length > 0 Then cText = cText & Ten99(cTenTM.ToString) & "Million " 'tenM

      'take care of 100 thousands
      If cTenMB.ToString.Trim.Length > 0 And Val(cTenMB) > 0 Then cText = cText & OneNine(cTenMB) & "Hundred " 'hunT

      'take care of thousands
      If (cTenMB.ToString.Trim.Length > 0 Or cTenMM.ToString.Trim.Length > 0) And cTenMB.ToString() & cTenMM.ToString <> "000" Then cText = cText & Ten99(cTenMM.ToString) & "Thousand " 'tenT

      'take care of hundreds
      If cTenB.ToString.Trim.Length > 0 And cTenB <> "0" Then cText = cText & OneNine(cTenB.ToString) & "Hundred " 'hunB

      'take care of tens and units
      If cTenB.ToString.Trim.Length > 0 And cTenM.ToString.Trim.Length > 0 And cTenM <> "00" Then
        cText = cText & "and " & Ten99(cTenM.ToString)
      Else
        cText = cText & Ten99(cTenM.ToString)
      End If
      cText = cText.ToString.Trim
      'add the dollars
      If cText.ToString.Trim.Length > 0 Then cText = cText & " Dollars"

      'take care of cents
      If cCent.ToString.Trim.Length > 0 And cCent <> "00" Then cText = cText & " and " & Ten99(cCent.ToString) & "Cents"

      cDoll = cText.ToString
    End If

    Return cDoll
  End Function

  ''' <summary>
  ''' Returns the word for a digit 1–9 with a trailing space; any other text, including 0 and
  ''' blanks, gives a single space.
  ''' </summary>
  Private Function OneNine(ByVal cNum As String) As String
    OneNine = " " 'for error condition
    Select Case cNum
      Case "1"
        OneNine = "One "
      Case "2"
        OneNine = "Two "
      Case "3"
        OneNine = "Three "
      Case "4"
        OneNine = "Four "
      Case "5"
        OneNine = "Five "
      Case "6"
        OneNine = "Six "
      Case "7"
        OneNine = "Seven "
      Case "8"
        OneNine = "Eight "
      Case "9"
        OneNine = "Nine "
    End Select
    Return OneNine.ToString
  End Function

  Private Function Ten99(ByVal cNum As String) As String
    Dim nNum As Double
    Ten99 = ""
    ' A blank group returns a single space through the function-name variable, since the Return
    ' below sits only in the Else branch.
    If cNum.ToString.Trim.Length = 0 Then
      Ten99 = " "
    Else
      ' A lone digit is padded to two characters so Mid(cNum, 2, 1) picks the units digit below.
      If cNum.ToString.Trim.Length = 1 Then cNum = " " & cNum.ToString.Trim
      nNum = Val(cNum)
      ' Values 0–9 use the units digit only, so 00 yields a space and 05 yields Five.
      If nNum <= 9 Then
        Ten99 = OneNine(Mid$(cNum, 2, 1))
      ElseIf nNum = 10 Then
        Ten99 = "Ten "
      ElseIf nNum = 11 Then
        Ten99 = "Eleven "
      ElseIf nNum = 12 Then
        Ten99 = "Twelve "
      ElseIf nNum = 13 Then
        Ten99 = "Thirteen "
      ElseIf nNum = 14 Then
        Ten99 = "Fourteen "
      ElseIf nNum = 15 Then
        Ten99 = "Fifteen "
      ElseIf nNum = 16 Then
        Ten99 = "Sixteen "
      ElseIf nNum = 17 Then
        Ten99 = "Seventeen "
      ElseIf nNum = 18 Then
        Ten99 = "Eighteen "
      ElseIf nNum = 19 Then
        Ten99 = "Nineteen "
      ElseIf nNum >= 20 AndAlso nNum <= 29 Then
        Ten99 = "Twenty " & OneNine(Mid$(cNum, 2, 1))
      ElseIf nNum >= 30 AndAlso nNum <= 39 Then
        Ten99 = "Thirty " & OneNine(Mid$(cNum, 2, 1))
      ElseIf nNum >= 40 AndAlso nNum <= 49 Then
        Ten99 = "Forty " & OneNine(Mid$(cNum, 2, 1))
      ElseIf nNum >= 50 AndAlso nNum <= 59 Then
        Ten99 = "Fifty " & OneNine(Mid$(cNum, 2, 1))
      ElseIf nNum >= 60 AndAlso nNum <= 69 Then
        Ten99 = "Sixty " & OneNine(Mid$(cNum, 2, 1))
      ElseIf nNum >= 70 AndAlso nNum <= 79 Then
        Ten99 = "Seventy " & OneNine(Mid$(cNum, 2, 1))
      ElseIf nNum >= 80 AndAlso nNum <= 89 Then
        Ten99 = "Eighty " & OneNine(Mid$(cNum, 2, 1))
      ElseIf nNum >= 90 AndAlso nNum <= 99 Then
        Ten99 = "Ninety " & OneNine(Mid$(cNum, 2, 1))

      End If
      Return Ten99.ToString
    End If
  End Function

End Module
