''' <summary>
''' Dialog whose close button sets DialogResult to Cancel before closing; Close_click closes without
''' setting it.
''' </summary>
Public Class ProcessSchema
    Public Sub Close_click()
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Close_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
