' Lets the test project (tests/DLT645.Tests) reach the program's Friend members, such as the
' LocalData module and My.Forms, so that the tests go through the program's own code.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("DLT645.Tests")>
