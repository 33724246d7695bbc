''' <summary>
''' Toolbar buttons get their captions from manager tools sharing keys ButtonTool1 and
''' ButtonTool2.
''' </summary>
Public Class frmDisplay
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
End Class
