Imports System.Reflection

' The product's name: Application.ProductName, which the start's title and the update check use to name
' the version file DorvoRio.exe.version beside the program.
<Assembly: AssemblyProduct("DorvoRio")>
