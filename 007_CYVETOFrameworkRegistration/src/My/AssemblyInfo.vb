' The unit tests reach this assembly's Friend members.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("CYVETO.SQLAuditor.UnitTests")>
