Imports System.Reflection
Imports System.Runtime.InteropServices

' Information about this assembly is defined by the following
' attributes.
'
' change them to the information which is associated with the assembly
' you compile.


<Assembly: AssemblyTitle("Auction Tote Board")> 
<Assembly: AssemblyDescription("Tote Board for your auction event web site.")> 
<Assembly: AssemblyCompany("Northwind Softworks")> 
<Assembly: AssemblyProduct("Auction Tote Board")> 
<Assembly: AssemblyCopyright("Copyright © Northwind Softworks 1999")> 
<Assembly: AssemblyTrademark("")> 
<Assembly: CLSCompliant(True)> 

'The following GUID is for the ID of the typelib if this project is exposed to COM
<Assembly: Guid("3DAA31A4-FAB8-11D1-9D1E-006008C90153")> 

' Version information for an assembly consists of the following four values:
'
'      Major Version
'      Minor Version 
'      Build Number
'      Revision
'

<Assembly: AssemblyVersion("2.1.3.0")> 
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Tests")>
