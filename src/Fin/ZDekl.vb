Namespace Fin
''' <summary>
''' The program-wide values that the dialogs read and write, unqualified or as ZDekl.X.
''' </summary>
Public Module ZDekl
    ' The module that started the dialogs: 0 the bookkeeping program itself, else a module code.
    Public TMODUL As Integer = 0
    Public TPoruka As String = ""
    Public JEZIK As Integer = 0
    Public GlobalGRESKA As Boolean = False
    Public LISTET7 As Object = ""

    ' Settings files: the module's own (UcitajWSPostavu) and CloudIni.XML.
    Public PostavaPath As String = ""
    Public PostavaSQLPath As String = ""

    ' Cloud user, as read from CloudIni.XML and the cloud's users.
    Public SQLPrefiks As Object = ""
    Public RPrefiks As Object = ""
    Public SQLEmail As Object = ""
    Public SQLLoginID As Object = ""
    Public SQLPassword As Object = ""
    Public SQLDemoW As Object = 1
    Public demoSQL As Object = "0"
    Public WMaxProstor As Object = 0
    Public WMaxBrFirmi As Object = 0
    Public SlobodnoProstora As Object = 0
    Public TImeKrsnk As Object = ""
    Public TBrojKrsnk As Object = 0

    ' Web service.
    Public IP_webservisa As String = "(local)"
    Public NacinPristupaWS As Object = 0
    Public CrdntKorisnIme As String = ""
    Public CrdntLozinka As String = ""
    Public PREKO_WEB_SERVISA As Boolean = False
    Public POCWS As Boolean = False

    ' SQL Server chosen: WSERVER 1 the cloud, 0 the own server; Authent 2 SQL login, 1 Windows.
    Public WSERVER As Integer = 0
    Public Authent As Integer = 1
    Public ImeServera As Object = Nothing
    Public LoginID As Object = ""
    Public Password As Object = ""
    Public TConnStr As Object = ""
    Public PrefiksBaza As Object = ""

    ' Activation and the local trial.
    Public AKTIVIRANO As Boolean = False
    Public SAMOPREGLED As Boolean = False
    Public SamoPregledPoruka As String = "Isteklo je probno vrijeme vlastitog SQL Servera." & vbCr & "Podatke možete samo pregledavati."
End Module
End Namespace
