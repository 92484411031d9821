' The program's version, as Application.ProductVersion gives it: the update check (Module1,
' frmIniciar, frmAyudaInformacionSistema) compares it with the version service's, and this build's
' news are those of version 1044 (Module1.Main).
<Assembly: System.Reflection.AssemblyVersion("1.0.1044.0")>
<Assembly: System.Reflection.AssemblyFileVersion("1.0.1044.0")>
