Option Compare Text

Imports FuelAdvance.Components.Windows.Wizards

''' <summary>
''' Foreign key wizard, step 3: the relationship options of Page05b1Relationships, whose script
''' adds the columns ticked on step 2 (its ForeignKeyConstraints) as FOREIGN KEY constraints.
''' </summary>
Public Class Page05f3ForeignKeyScript
    Inherits Page05b1Relationships

    Private _title As String = "Foreign Key Script"
    Private _description As String = "Generate the script, and run it in Query Analyzer to create the FOREIGN KEY constraints on the next step."

    Public Sub New()
        MyBase.New()
        Me.Title = _title
        Me.Description = _description
        Me.txtNote.Text = "Each ticked column gets a FOREIGN KEY constraint to the table whose primary key has the column's name, with the options below."
        Me.ShouldUseAllRelationships = False
        Me.BackButtonState.Enabled = True
    End Sub

    Protected Overrides Sub OnBackClicked(ByVal e As WizardButtonClickedEventArgs)
        MyBase.OnBackClicked(e)
        e.TargetPage = Startup.Page05f2ForeignKeyColumn
    End Sub

End Class
