Imports System.Reflection

' Name and version of the program, as its main window's title reads them; AboutPM shows them.
<Assembly: AssemblyTitle("Production Management")>
<Assembly: AssemblyProduct("Production Management")>
<Assembly: AssemblyVersion("3.0.0.0")>

' The VB tests set the forms' controls, which the designer declares Friend.
<Assembly: Runtime.CompilerServices.InternalsVisibleTo("SelmeVia0.Tests")>
