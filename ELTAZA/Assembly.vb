Imports System.Reflection
<Assembly: Reflection.AssemblyVersion("1.2.0.0")>
