Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsLLAVES
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservice.example/ws/")>  _
    Public Enum TiposProductoENUM
        
        '''<remarks/>
        SM
        
        '''<remarks/>
        GT
        
        '''<remarks/>
        RC
        
        '''<remarks/>
        TP
        
        '''<remarks/>
        CP
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub SELECT_TABLA_LLAVES_FINGERPRINTCompletedEventHandler(ByVal sender As Object, ByVal e As SELECT_TABLA_LLAVES_FINGERPRINTCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINTCompletedEventHandler(ByVal sender As Object, ByVal e As SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINTCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOCompletedEventHandler(ByVal sender As Object, ByVal e As SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub INSERT_TABLA_LLAVESCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub DELETE_TABLA_LLAVESCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub UPDATE_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub UPDATE_TABLA_LLAVES_FINGERPRINTCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub UPDATE_TABLA_LLAVESCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub EXISTE_TABLA_LLAVESCompletedEventHandler(ByVal sender As Object, ByVal e As EXISTE_TABLA_LLAVESCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub SELECT_TABLA_LLAVES_DATATABLECompletedEventHandler(ByVal sender As Object, ByVal e As SELECT_TABLA_LLAVES_DATATABLECompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub SELECT_TABLA_LLAVES_DATAROWCompletedEventHandler(ByVal sender As Object, ByVal e As SELECT_TABLA_LLAVES_DATAROWCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub UPDATE_TABLA_LLAVES_NUMERO_CLIENTECompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub SELECT_TABLA_LLAVES_NUMERO_CLIENTECompletedEventHandler(ByVal sender As Object, ByVal e As SELECT_TABLA_LLAVES_NUMERO_CLIENTECompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub SELECT_TABLA_LLAVES_OBSERVACIONESCompletedEventHandler(ByVal sender As Object, ByVal e As SELECT_TABLA_LLAVES_OBSERVACIONESCompletedEventArgs)
    
End Namespace
