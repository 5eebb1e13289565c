Imports System.Reflection
Imports System.Runtime.InteropServices

<Assembly: AssemblyTitle("LanraNix Tax Software")>
<Assembly: AssemblyProduct("LanraNix Tax Software")>
<Assembly: AssemblyCompany("LanraNix")>
<Assembly: ComVisible(False)>
<Assembly: AssemblyVersion("20.1.0.1")>
<Assembly: AssemblyFileVersion("20.1.0.1")>
