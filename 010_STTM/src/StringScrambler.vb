Public Class StringScrambler
    Public Function ObfuscateText(ByVal sInput As String) As String
        Return ObfuscateString(sInput)
    End Function
    Public Function UnobfuscateText(ByVal sInput As String) As String
        Return UnObfuscateString(sInput)
    End Function

    Public Shared Function ObfuscateString(ByVal sInput As String) As String
        Dim sTmp As String = ""
        Dim i As Integer
        Dim j As Integer
        j = sInput.Length
        For i = j To 1 Step -2
            sTmp = sTmp & Mid$(sInput, i, 1)
        Next
        For i = j - 1 To 1 Step -2
            sTmp = sTmp & Mid$(sInput, i, 1)
        Next
        Return sTmp
    End Function
    Public Shared Function UnObfuscateString(ByVal sInput As String) As String
        Dim s1 As String = ""
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim sTmp As String = ""
        Dim sTmp2 As String = ""
        j = sInput.Length
        k = j Mod 2
        l = j \ 2
        For i = l + k To 1 Step -1
            If k = 0 Then
                s1 = s1 & Mid$(sInput, i + l, 1)
            End If
            s1 = s1 & Mid$(sInput, i, 1)
            If k = 1 And i <> 1 Then
                s1 = s1 & Mid$(sInput, i + l, 1)
            End If
        Next
        Return s1
    End Function
End Class
