' The first commit's tests of this part are compiled into the VB test project 006.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("CYVETO.SQLAuditor.UnitTests")>
