Imports System.Reflection
Imports System.Runtime.InteropServices

<Assembly: AssemblyTitle("misaNix")>
<Assembly: AssemblyDescription("Nomina y recursos humanos")>
<Assembly: AssemblyCompany("misaNix")>
<Assembly: AssemblyProduct("misaNix")>
<Assembly: AssemblyCopyright("Copyright © misaNix 2026")>
<Assembly: AssemblyTrademark("")>
<Assembly: ComVisible(False)>
<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("misaNix.Tests")>
