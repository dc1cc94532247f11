''' <summary>
''' ComboBox subclass with one public flag, isInEditOrNavigateMode, initially True.
''' </summary>
Public Class DataGridComboBox : Inherits System.Windows.Forms.ComboBox
  Public isInEditOrNavigateMode As Boolean = True
End Class
