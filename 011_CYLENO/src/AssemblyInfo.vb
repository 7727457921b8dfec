' The tests of the payroll program (tests/CYLENO.Tests) reach its forms and modules.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("CYLENO.Tests")>
