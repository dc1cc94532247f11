Public Enum EnumEditFormType
    ''' <summary>
    ''' Being first, it is zero, so an unset variable defaults to NewRecord.
    ''' </summary>
    NewRecord
    EditRecord
End Enum

' Represents the method that will handle the workItem Execute event.
Public Delegate Sub ExecuteEventHandler(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)

' Represents the method that will handle the Task event.
Public Delegate Sub TaskEventHandler()
