Imports System.Windows.Forms
Imports System.ComponentModel


Partial Public Class frmNavigator
    Inherits System.Windows.Forms.Form

    Private appObject As Object
    Private viewObject As Object

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        AddHandler SubSearchList.DoubleClick, AddressOf SubSearchList_DoubleClick
    End Sub

    Private Sub OpacityTrackBar_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpacityTrackBar.Scroll
        ' The bar runs from 10 to 100, so opacity stays between 0.1 and 1.0; 35 gives 0.35.
        Me.Opacity = OpacityTrackBar.Value / 100
    End Sub


    Private Sub frmNavigator_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            viewObject.Close()

        Catch ex As Exception
            MsgBox("An error occurred while trying to close the presentation." + vbNewLine + ex.ToString)
        Finally
            ' Runs even when closing the show fails, so the form never keeps the show objects
            ' afterwards.
            viewObject = Nothing
            appObject = Nothing
        End Try
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub
    Private Sub SearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        Search()
    End Sub

    Private Sub ShabadTree_AfterSelect(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.SelectEventArgs) Handles ShabadTree.AfterSelect
        Try
            ' Tree node Index starts at 0 but slide numbers start at 1, so the first node shows
            ' slide 1.
            appObject.SlideShowWindows(1).View.GotoSlide(ShabadTree.SelectedNodes(0).Index + 1)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub


    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' Puts the window at the left edge, 40 pixels above the bottom of the primary screen.
        Me.Top = Screen.PrimaryScreen.Bounds.Height - Me.Height - 40
        Me.Left = 0
    End Sub

    Private Sub GurmukhiTextEditor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GurmukhiTextEditor.KeyDown
        If e.KeyCode = Keys.Enter Then
            Search()
        End If
    End Sub
End Class
