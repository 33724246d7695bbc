Public Class frmSplash

    Public Sub ShowSplash()
        ' Starts with the window invisible then slowly fade it in
        Me.Opacity = 0
        Me.Show()
        System.Windows.Forms.Application.DoEvents()

        For i As Int16 = 1 To 100
            Me.Opacity = i / 100
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(20)
        Next
    End Sub

End Class
