Option Compare Text

Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.Schema
Imports FuelAdvance.Components.Windows.Wizards

''' <summary>
''' Foreign key wizard, step 3: pairs each ticked column with the table whose primary key has the
''' same name, and scripts the FOREIGN KEY constraints.
''' </summary>
Public Class Page05f3ForeignKeyScript
    Inherits MainContentWizardPage

    Private _title As String = "Foreign Key Script"
    Private _description As String = "Run the script in Query Analyzer to create the FOREIGN KEY constraints listed below."

    Private lstRelations As New ListBox
    Private m_script As String = String.Empty

    Public Sub New()
        MyBase.New()
        Me.SuspendLayout()
        lstRelations.SetBounds(24, 132, 592, 270)
        lstRelations.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.Controls.Add(lstRelations)
        Me.Name = "Page05f3ForeignKeyScript"
        Me.ResumeLayout(False)
        Me.Title = _title
        Me.Description = _description
    End Sub

    ''' <summary>
    ''' The table, other than the column's own, whose primary key is a column of that name.
    ''' </summary>
    Private Shared Function FindReferencedTable(ByVal db As SQLSchemaDatabase, ByVal tableName As String, ByVal columnName As String) As SQLSchemaTable
        For Each tableCurr As SQLSchemaTable In db.Tables
            If tableCurr.Name <> tableName Then
                For Each indexCurr As SQLSchemaIndex In tableCurr.Indexes
                    If indexCurr.IsPrimaryKey AndAlso indexCurr.ColumnName = columnName Then Return tableCurr
                Next
            End If
        Next
        Return Nothing
    End Function

    Private Function Next_Init() As Boolean
        Dim db As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        Dim sb As New System.Text.StringBuilder
        lstRelations.Items.Clear()
        For Each row As DataRow In Startup.Page05f2ForeignKeyColumn.SelectedCandidates
            Dim tableName As String = row("ForeignKeyTable").ToString
            Dim columnName As String = row("ForeignKeyColumn").ToString
            Dim referenced As SQLSchemaTable = FindReferencedTable(db, tableName, columnName)
            If referenced Is Nothing Then
                lstRelations.Items.Add(String.Format("[{0}].[{1}] - no table has a primary key named [{1}]", tableName, columnName))
                sb.AppendFormat("-- [{0}].[{1}]: no table has a primary key named [{1}]{2}", tableName, columnName, Environment.NewLine)
            Else
                lstRelations.Items.Add(String.Format("[{0}].[{1}] -> [{2}].[{1}]", tableName, columnName, referenced.Name))
                sb.AppendFormat("PRINT 'Adding FOREIGN KEY [FK_{1}_{3}] to table [{1}]'{4}ALTER TABLE [{0}].[{1}] ADD CONSTRAINT [FK_{1}_{3}] FOREIGN KEY ([{2}]) REFERENCES [{5}].[{3}] ([{2}]){4}GO{4}", _
                    row("ObjectOwner"), tableName, columnName, referenced.Name, Environment.NewLine, referenced.Owner)
            End If
        Next
        m_script = sb.ToString
        Me.NextButtonState.Enabled = lstRelations.Items.Count > 0
        Return True
    End Function

    Public Overrides Function SetNextPage(ByVal e As WizardButtonClickedEventArgs) As Boolean
        Return Next_Init()
    End Function

    Protected Overrides Sub OnNextClicked(ByVal e As WizardButtonClickedEventArgs)
        MyBase.OnNextClicked(e)
        If QueryAnalysisForm.ShowQueryAnalysis(Me.ParentForm, m_script, True, TimeSpan.Zero) = DialogResult.Yes Then
            Me.ParentForm.Close()
            If CYVETOGeneral.gWizardFromPageRulesResult Then
                Startup.Page05a2RulesResult.Next_Init()
            Else
                Startup.StartupForm.Select()
            End If
        End If
    End Sub

    Protected Overrides Sub OnBackClicked(ByVal e As WizardButtonClickedEventArgs)
        MyBase.OnBackClicked(e)
        e.TargetPage = Startup.Page05f2ForeignKeyColumn
    End Sub

End Class
