Imports System.Reflection
Imports System.Runtime.InteropServices

<Assembly: AssemblyTitle("Truck Repair Shop Invoicing System")>
<Assembly: AssemblyDescription("Truck Repair Shop Invoicing System")>
<Assembly: AssemblyCompany("DRALEVO")>
<Assembly: AssemblyProduct("DRALEVO")>
<Assembly: AssemblyCopyright("Copyright © Contoso Group")>
<Assembly: ComVisible(False)>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("DRALEVO.Tests")>
<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>
