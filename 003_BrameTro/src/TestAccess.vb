' The tests (tests/BrameTro.Tests) drive the forms through their Friend controls and read
' My.Application, as the program's own code does.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("BrameTro.Tests")>
