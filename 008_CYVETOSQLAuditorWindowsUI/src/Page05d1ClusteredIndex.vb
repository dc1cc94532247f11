' A wizard page titled "Clustered Index" that sets its title and description, disables the Back
' button, and overrides CreateIndexStrategy to store a ClusteredIndexStrategy in m_IndexStrategy.
Imports FuelAdvance.Components.Windows

Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.SQLAuditor.Business.Wizards

Partial Public Class Page05d1ClusteredIndex

	Private _title As String = "Clustered Index"
	Private _description As String = "Select tables to generate Clustered Index script"

	Public Sub New()
		MyBase.New()

		InitializeComponent()

		' Init runs after InitializeComponent, so the designer setup is finished before the title,
		' description and button states are assigned.
		Init()
	End Sub

#Region " init() - event procedures"

	'Set the label,checkbox in the form
	Private Sub Init()

		' Set the properties
		Title = _title
		Description = _description

		'Disable the back button
		BackButtonState.Enabled = False
		CancelButtonState.Text = CancalButtonText

	End Sub

#End Region

#Region " IndexStrategy - Create the IndexStrategy"

	' Create the IndexStrategy
	Protected Overrides Sub CreateIndexStrategy()
		' Each call replaces m_IndexStrategy with a new ClusteredIndexStrategy instance.
		m_IndexStrategy = New ClusteredIndexStrategy()
	End Sub

#End Region

End Class
