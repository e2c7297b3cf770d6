' Lets the test project (tests/ProductTesting.Tests) reach the program's Friend members, such as the
' LocalData module, so that the tests go through the program's own code.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("ProductTesting.Tests")>
