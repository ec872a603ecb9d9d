' The login shows the file description, product name, copyright and file version read back from these.
<Assembly: AssemblyTitle("Configuración")>
<Assembly: AssemblyDescription("Configuración")>
<Assembly: AssemblyProduct("Configuración")>
<Assembly: AssemblyCompany("")>
<Assembly: AssemblyCopyright("")>
<Assembly: AssemblyTrademark("")>
<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>
