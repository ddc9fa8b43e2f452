Imports System.Web.Services
Imports System.Web.Services.Protocols

Namespace Fin.AdcServis
''' <summary>
''' Client of the web service AdcService.asmx, at the address set in Url.
''' </summary>
<WebServiceBinding(Name:="AdcServiceSoap", [Namespace]:="http://tempuri.org/")>
Public Class AdcService
    Inherits SoapHttpClientProtocol

    <SoapDocumentMethod("http://tempuri.org/HelloWorld")>
    Public Function HelloWorld() As String
        Return CStr(Invoke("HelloWorld", New Object() {})(0))
    End Function

    ''' <summary>
    ''' Runs a command on the SQL Server behind the service; 5 when it ran.
    ''' </summary>
    <SoapDocumentMethod("http://tempuri.org/obaviSQLkomandu")>
    Public Function obaviSQLkomandu(ByVal komanda As String, ByVal connStr As String) As Integer
        Return CInt(Invoke("obaviSQLkomandu", New Object() {komanda, connStr})(0))
    End Function
End Class
End Namespace
