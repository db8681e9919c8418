Imports System.Reflection
Imports System.Runtime.InteropServices

' Company, product and version also make the default data folder
' (My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData).
<Assembly: AssemblyTitle("TELLAVEL.Market")>
<Assembly: AssemblyDescription("")>
<Assembly: AssemblyCompany("PelleLor")>
<Assembly: AssemblyProduct("TELLAVEL.Market")>
<Assembly: AssemblyCopyright("")>
<Assembly: AssemblyTrademark("")>
<Assembly: ComVisible(False)>
<Assembly: AssemblyVersion("5.0.0.0")>
<Assembly: AssemblyFileVersion("5.0.0.0")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Market.Tests")>
