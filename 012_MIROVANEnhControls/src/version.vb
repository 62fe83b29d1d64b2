Imports System.Reflection

<Assembly: AssemblyVersionAttribute("4.0.9504.24946")> 
