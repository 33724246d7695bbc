''' <summary>
''' Starts the program by showing frmMain as a modal dialog and shows any uncaught exception in a
''' message box. InsertSeparators puts a comma before each listed 1-based position, measured in the
''' already changed text, so "abcd" with "2,4" becomes "a,b,cd".
''' </summary>
Module StartupModule
    Public SearchEngine As STTMSearchEngine
    Public Sub Main()
        Try
            Dim f As New frmMain
            f.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical)
        End Try
    End Sub

    Public Function InsertSeparators(ByVal Gurmukhi As String, ByVal Bisrams As String) As String
        If Bisrams <> "" And Bisrams <> "0" Then
            Dim Positions() As String = Split(Bisrams, ",")
            For i As Integer = 0 To UBound(Positions)
                Gurmukhi = Left(Gurmukhi, CInt(Positions(i) - 1)) & "," & Mid(Gurmukhi, CInt(Positions(i)))
            Next
        End If
        Return Gurmukhi
    End Function
End Module
