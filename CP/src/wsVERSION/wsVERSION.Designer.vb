Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols

Namespace wsVERSION
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub HelloWorldCompletedEventHandler(ByVal sender As Object, ByVal e As HelloWorldCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub FechaVersionCPCompletedEventHandler(ByVal sender As Object, ByVal e As FechaVersionCPCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub ResumenVersionCPCompletedEventHandler(ByVal sender As Object, ByVal e As ResumenVersionCPCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub ResumenVersionCPPrecisoCompletedEventHandler(ByVal sender As Object, ByVal e As ResumenVersionCPPrecisoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub VersionCPCompletedEventHandler(ByVal sender As Object, ByVal e As VersionCPCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub FechaVersionGTCompletedEventHandler(ByVal sender As Object, ByVal e As FechaVersionGTCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub ResumenVersionGTCompletedEventHandler(ByVal sender As Object, ByVal e As ResumenVersionGTCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub ResumenVersionGTPrecisoCompletedEventHandler(ByVal sender As Object, ByVal e As ResumenVersionGTPrecisoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub VersionGTCompletedEventHandler(ByVal sender As Object, ByVal e As VersionGTCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub FechaVersionSMCompletedEventHandler(ByVal sender As Object, ByVal e As FechaVersionSMCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub ResumenVersionSMCompletedEventHandler(ByVal sender As Object, ByVal e As ResumenVersionSMCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub VersionSMCompletedEventHandler(ByVal sender As Object, ByVal e As VersionSMCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub FechaVersionTPCompletedEventHandler(ByVal sender As Object, ByVal e As FechaVersionTPCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub ResumenVersionTPCompletedEventHandler(ByVal sender As Object, ByVal e As ResumenVersionTPCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub VersionTPCompletedEventHandler(ByVal sender As Object, ByVal e As VersionTPCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub NAMEInstaladorCPCompletedEventHandler(ByVal sender As Object, ByVal e As NAMEInstaladorCPCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub PATHTInstaladorCPCompletedEventHandler(ByVal sender As Object, ByVal e As PATHTInstaladorCPCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub NAMEInstaladorGTCompletedEventHandler(ByVal sender As Object, ByVal e As NAMEInstaladorGTCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub PATHTInstaladorGTCompletedEventHandler(ByVal sender As Object, ByVal e As PATHTInstaladorGTCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub NAMEInstaladorSMCompletedEventHandler(ByVal sender As Object, ByVal e As NAMEInstaladorSMCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub PATHTInstaladorSMCompletedEventHandler(ByVal sender As Object, ByVal e As PATHTInstaladorSMCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub NAMEInstaladorTPCompletedEventHandler(ByVal sender As Object, ByVal e As NAMEInstaladorTPCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub PATHTInstaladorTPCompletedEventHandler(ByVal sender As Object, ByVal e As PATHTInstaladorTPCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub URLInstaladoresCompletedEventHandler(ByVal sender As Object, ByVal e As URLInstaladoresCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub USERInstaladoresCompletedEventHandler(ByVal sender As Object, ByVal e As USERInstaladoresCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub PASSWORDInstaladoresCompletedEventHandler(ByVal sender As Object, ByVal e As PASSWORDInstaladoresCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub dummyCompletedEventHandler(ByVal sender As Object, ByVal e As dummyCompletedEventArgs)
    
End Namespace
