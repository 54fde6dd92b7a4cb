Imports System.Reflection
Imports System.Runtime.InteropServices

<Assembly: AssemblyTitle("BrilaTia")>
<Assembly: AssemblyDescription("Ringtones, photos and video clips for your phone")>
<Assembly: AssemblyProduct("SolbeZo & Media Shop")>
<Assembly: ComVisible(False)>
<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("BrilaTia.Tests")>
