' The tests (tests/Workforce.Tests) reach the program's Friend forms, panes and services.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Workforce.Tests")>
