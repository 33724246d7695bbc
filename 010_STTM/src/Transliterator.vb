' Turns a string into Latin text by looking up each character's code and adding corrections around
' the result. Conversion walks the input one character at a time. For each character it gets a
' fragment from SingleChar and asks Numeric_Correction whether an "a" or "e" should follow. It
' also trims or reorders bracketed fragments against the output built so far. ShowTransliteration
' is the public entry point and removes the brackets only after Conversion, so the brackets act
' purely as markers during the walk.
Imports iTextSharp.text
Imports iTextSharp.text.xml
Imports iTextSharp.text.pdf
Public Class Transliterator

    ''' <summary>
    ''' Conversion must run first because its rules look for bracket characters in its own output,
    ''' so "ka[i]" comes out as "kai".
    ''' </summary>
    Public Shared Function ShowTransliteration(ByVal Gurmukhi As String) As String

        Dim English As String = Conversion(Gurmukhi)

        English = English.Replace("[", "")
        English = English.Replace("]", "")


        Return English
    End Function

    ''' <summary>
    ''' Codes that are not listed leave Result unset, so the caller appends no text for them.
    ''' Several codes share a fragment, and the bracketed fragments are the ones the other methods
    ''' treat specially.
    ''' </summary>
    Private Shared Function SingleChar(ByVal Number As Integer) As String
        Dim Result As String
        Select Case Number
            Case 32
                Result = " "
            Case 38
                Result = "f"
            Case 44
                Result = ","
            Case 48
                Result = "0"
            Case 49
                Result = "1"
            Case 50
                Result = "2"
            Case 51
                Result = "3"
            Case 52
                Result = "4"
            Case 53
                Result = "5"
            Case 54
                Result = "6"
            Case 55
                Result = "7"
            Case 56
                Result = "8"
            Case 57
                Result = "9"
            Case 58
                Result = ":"
            Case 59
                Result = ";"
            Case 60
                Result = "ik o"
            Case 62
                Result = "nkaar"
            Case 65
                Result = "a"
            Case 66
                Result = "bh"
            Case 67
                Result = "sh"
            Case 68
                Result = "dh"
            Case 69
                Result = "ou"
            Case 70
                Result = "t"
            Case 71
                Result = "gh"
            Case 73
                Result = "[ee]"
            Case 74
                Result = "jh"
            Case 75
                Result = "kh"
            Case 76
                Result = "lh"
            Case 77
                Result = "n"
            Case 80
                Result = "f"
            Case 81
                Result = "th"
            Case 82
                Result = "r"
            Case 83
                Result = "sh"
            Case 84
                Result = "th"
            Case 85
                Result = "[oo]"
            Case 86
                Result = "rr"
            Case 87
                Result = "[aa]"
            Case 88
                Result = "y"
            Case 89
                Result = "[ai]"
            Case 90
                Result = "gh"
            Case 91
                Result = "|"
            Case 92
                Result = "nj"
            Case 93
                Result = "|"
            Case 94
                Result = "kh"
            Case 97
                Result = "ou"
            Case 98
                Result = "b"
            Case 99
                Result = "ch"
            Case 100
                Result = "dh"
            Case 101
                Result = "e"
            Case 102
                Result = "dd"
            Case 103
                Result = "g"
            Case 104
                Result = "h"
            Case 105
                Result = "[i]"
            Case 106
                Result = "j"
            Case 107
                Result = "k"
            Case 108
                Result = "l"
            Case 109
                Result = "m"
            Case 110
                Result = "n"
            Case 111
                Result = "[o]"
            Case 112
                Result = "p"
            Case 113
                Result = "th"
            Case 114
                Result = "r"
            Case 115
                Result = "s"
            Case 116
                Result = "tt"
            Case 117
                Result = "[u]"
            Case 118
                Result = "v"
            Case 119
                Result = "[aa]"
            Case 120
                Result = "n"
            Case 121
                Result = "[ae]"
            Case 122
                Result = "z"
            Case 124
                Result = "ng"
            Case 131
                Result = "noo"
            Case 174
                Result = "r"
            Case 181
                Result = "n"
            Case 205
                Result = "v"

        End Select

        Return Result
    End Function

    ''' <summary>
    ''' The function name doubles as the accumulator. It starts as an empty string, so an empty line
    ''' gives an empty transliteration.
    ''' </summary>
    Private Shared Function Conversion(ByVal Gurmukhi As String) As String
        Dim i As Integer
        Dim Single_Char As String
        Dim English As String
        ' Set after a trailing "[i]" has been moved behind a fragment, and it blocks a second move
        ' on the next character. It is cleared whenever a non-space fragment is appended through
        ' the normal path.
        Dim Correction As Boolean
        Dim ThisChar As Integer
        Dim NextChar As Integer
        ' Fragments of the previous character and of the one before it, which only the space rule
        ' reads. Both start as Nothing, which never equals "h".
        Dim LastChar As String
        Dim Last_Last_Char As String
        Dim ThreeChars As String
        Dim ThisChar3 As String

        Conversion = ""
        For i = 1 To Len(Gurmukhi)
            Single_Char = Mid(Gurmukhi, i, 1)
            ThisChar = Asc(Single_Char)
            English = SingleChar(ThisChar)
            ' Each of these checks drops ending letters that a bracketed fragment replaces: "[ai]"
            ' or "[aa]" drop a trailing "a" (such as one Numeric_Correction added), "[ee]" drops
            ' an "e", "[u]" drops a "u", and "[oo]" drops "ou".
            If (English = "[ai]" Or English = "[aa]") And Right(Conversion, 1) = "a" Then
                Conversion = Left(Conversion, Len(Conversion) - 1)

            End If

            If English = "[ee]" And Right(Conversion, 1) = "e" Then
                Conversion = Left(Conversion, Len(Conversion) - 1)
            End If

            If English = "[u]" And Right(Conversion, 1) = "u" Then
                Conversion = Left(Conversion, Len(Conversion) - 1)
            End If

            If English = "[oo]" And Right(Conversion, 2) = "ou" Then
                Conversion = Left(Conversion, Len(Conversion) - 2)
            End If

            ' A "[i]" already at the end is moved behind the next unbracketed fragment. For
            ' example, codes 105,107 first give "[i]", and then "k" turns it into "k" + "[i]" =
            ' "k[i]".
            If Right(Conversion, 3) = "[i]" And Correction = False And Left(English, 1) <> "[" Then

                Conversion = Left(Conversion, Len(Conversion) - 3) + English + "[i]"
                If i < Len(Gurmukhi) Then
                    ' Correction stays False only when the following code is 82. So 105,107,82
                    ' moves the "[i]" again to give "kr[i]", while in 105,107,108 the "l" lands
                    ' after it ("k[i]l" before any added vowel).
                    Correction = Not (Asc(Mid(Gurmukhi, i + 1, 1)) = 82)
                Else
                    Correction = False
                End If
            Else
                If English = " " Then
                    ' Before a space, a trailing "[i]" is dropped unless the previous fragment was
                    ' "h", and a trailing "[u]" is dropped unless the fragment two back was "h".
                    If Right(Conversion, 3) = "[i]" And LastChar <> "h" Then
                        Conversion = Left(Conversion, Len(Conversion) - 3) + English
                    ElseIf Right(Conversion, 3) = "[u]" And Last_Last_Char <> "h" Then
                        Conversion = Left(Conversion, Len(Conversion) - 3) + English
                    Else
                        Conversion = Conversion + " "
                    End If
                Else
                    Conversion = Conversion + English
                    Correction = False
                End If
            End If

            ' At the last character NextChar is 0 and ThisChar3 stays empty, because Mid returns
            ' fewer than three characters there. Numeric_Correction then skips its ThreeChar test.
            If i + 1 <= Len(Gurmukhi) Then
                NextChar = Asc(Mid(Gurmukhi, i + 1, 1))
            Else
                NextChar = 0
            End If
            ThreeChars = Mid(Gurmukhi, i, 3)
            If Len(ThreeChars) = 3 Then
                ThisChar3 = Right(ThreeChars, 1)
            Else
                ThisChar3 = ""
            End If
            ' LastLetter is read from the output after this step, so when a step leaves the output
            ' ending in "]", no vowel is added.
            Conversion = Conversion + Numeric_Correction(Right(Conversion, 1), English, ThisChar, NextChar, Mid(Gurmukhi, i + 1, 1), ThisChar3)
            Last_Last_Char = LastChar
            LastChar = English
        Next i
        Return Conversion
    End Function

    ''' <summary>
    ''' Conversion passes its current code as ThisCode and the following code as NextCode, and the
    ''' tests below read them in that order.
    ''' </summary>
    Private Shared Function Numeric_Correction(ByVal LastLetter As String, ByVal Fragment As String, ByVal ThisCode As Integer, ByVal NextCode As Integer, ByVal NextFragment As String, ByVal ThreeChar As String) As String

        ' Corrected_Char starts as Nothing, so when no rule sets it, appending it adds no text.
        Dim Corrected_Char As String
        ' NextFragment becomes the Latin fragment of the following character; at the end of input it
        ' stays "".
        If NextFragment <> "" Then
            NextFragment = SingleChar(Asc(NextFragment))
        End If
        ' An "a" is returned only when every test passes. For 107 followed by 105, the output ends
        ' in "k" and the fragment is "k". The next fragment "[i]" ends in "]", but code 105 is
        ' exempt, no excluded code matches, and "k" is not numeric, so the output later reads
        ' "ka[i]".
        If LastLetter <> "]" And Fragment <> " " And (Right(NextFragment, 1) <> "]" Or NextCode = 105) And NextCode <> 32 And NextCode <> 82 And NextCode <> 174 And ThisCode <> 77 And ThisCode <> 93 And ThisCode <> 181 And ThisCode <> 65 And ThisCode <> 69 And NextCode <> 69 And NextCode <> 97 And NextCode <> 101 And Not IsNumeric(Chr(ThisCode)) Then
            Corrected_Char = "a"
        End If
        If Corrected_Char = "u" And NextCode = 105 Then
            Corrected_Char = "a"
        End If
        If Corrected_Char <> "" And ThreeChar <> "" Then
            ' Asc reads the character two places after the current one. For codes 107,104,107, the
            ' next code is 104 and the third code is 107, not 117, so "e" replaces the "a".
            If (NextCode = 104 And Asc(ThreeChar) <> 117) Or (NextCode = 105 And Asc(ThreeChar) = 104) Then
                Corrected_Char = "e"
            End If
        End If


        Return Corrected_Char
    End Function
End Class
