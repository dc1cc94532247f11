''' <summary>
''' A user control that pairs a radio button caption with a description label and carries an integer
''' value for the caller. Caption, Description and Checked read and write the child controls
''' directly, while Value is held only in m_RuleSortId. Each change to the radio button's checked
''' state is re-raised as the parameterless CheckedChangedEvent, so a container can react when this
''' option is selected or deselected.
''' </summary>
Public Class CharacterColumnRuleOptionsControl

    Private m_RuleSortId As Integer

    Public Event CheckedChangedEvent()

    Private Sub CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbCaption.CheckedChanged
        RaiseEvent CheckedChangedEvent()
    End Sub

#Region " Property "

    Public Property Caption() As String
        Get
            Return Me.rdbCaption.Text
        End Get
        Set(ByVal value As String)
            Me.rdbCaption.Text = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return Me.lblDescription.Text
        End Get
        Set(ByVal value As String)
            Me.lblDescription.Text = value
        End Set
    End Property

    Public Property Checked() As Boolean
        Get
            Return Me.rdbCaption.Checked
        End Get
        Set(ByVal value As Boolean)
            Me.rdbCaption.Checked = value
        End Set
    End Property

    Public Property Value() As Integer
        Get
            Return m_RuleSortId
        End Get
        Set(ByVal value As Integer)
            m_RuleSortId = value
        End Set
    End Property
#End Region
End Class
