Partial Public Class Page05d1ClusteredIndex
	Inherits Page05c1PrimaryKey

	'Component designer
	Private components As System.ComponentModel.IContainer

	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required method for supporting automatic components handling
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()

		components = New System.ComponentModel.Container()

	End Sub

End Class
