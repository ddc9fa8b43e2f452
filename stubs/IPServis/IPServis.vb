' Stand-in for the two outside web services that frmIPAdrese.Button1 asks, and for the HTTP
' proxy that its WebClient sends them through (http_proxy=http://127.0.0.1:PORT):
'   http://www.nordaza.com:8089/api/getipadr  -> the address the request came from
'   http://api.ipapi.com/<address>?access_key=...  -> {"ip":..,"country_name":..,"city":..}
'     looked up in a table file of lines "first address,last address,country,city".
' Run: mono IPServis.exe PORT TABLE   (listens on 127.0.0.1 only)
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Module IPServis
    Sub Main(ByVal args() As String)
        Dim slusac As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        slusac.Start()
        Posluzi(slusac, args(1))
    End Sub

    ''' <summary>
    ''' Answers the requests the listener accepts, one at a time, for as long as it listens. As a
    ''' proxy it is sent the whole URL on the request line; it answers by its path alone.
    ''' </summary>
    Public Sub Posluzi(ByVal slusac As TcpListener, ByVal tablica As String)
        Dim rasponi = File.ReadAllLines(tablica).Where(Function(r) r.Trim() <> "" AndAlso Not r.StartsWith("#")).Select(Function(r) r.Split(","c)).ToList()
        Do
            Using klijent = slusac.AcceptTcpClient(), tok = klijent.GetStream()
                Try
                    Dim citac As New StreamReader(tok, Encoding.ASCII)
                    Dim url As New Uri(New Uri("http://localhost/"), citac.ReadLine().Split(" "c)(1))
                    Do While citac.ReadLine() <> ""
                    Loop
                    Dim adresa As IPAddress = Nothing
                    Dim tijelo As String = Nothing, tip = "text/plain"
                    If url.AbsolutePath = "/api/getipadr" Then
                        ' As a dual-stack server sees an IPv4 client: the address after the last colon.
                        tijelo = CType(klijent.Client.RemoteEndPoint, IPEndPoint).Address.MapToIPv6().ToString()
                    ElseIf url.Query.Contains("access_key=") AndAlso IPAddress.TryParse(url.AbsolutePath.Trim("/"c), adresa) Then
                        Dim r = rasponi.FirstOrDefault(Function(x) adresa.AddressFamily = AddressFamily.InterNetwork AndAlso Broj(x(0)) <= Broj(adresa.ToString()) AndAlso Broj(adresa.ToString()) <= Broj(x(1)))
                        tip = "application/json"
                        tijelo = String.Format("{{""ip"":""{0}"",""country_name"":""{1}"",""city"":""{2}""}}", adresa, If(r Is Nothing, "", r(2).Trim()), If(r Is Nothing, "", r(3).Trim()))
                    End If
                    Dim bajtovi = Encoding.UTF8.GetBytes(If(tijelo, "Not found"))
                    Dim zaglavlje = Encoding.ASCII.GetBytes(If(tijelo Is Nothing, "HTTP/1.1 404 Not Found", "HTTP/1.1 200 OK") & vbCrLf &
                        "Content-Type: " & tip & "; charset=utf-8" & vbCrLf &
                        "Content-Length: " & bajtovi.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    tok.Write(zaglavlje, 0, zaglavlje.Length)
                    tok.Write(bajtovi, 0, bajtovi.Length)
                Catch ex As Exception
                    Console.Error.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub

    ''' <summary>An IPv4 address as one number, so that ranges compare.</summary>
    Private Function Broj(ByVal adresa As String) As Long
        Dim b = IPAddress.Parse(adresa.Trim()).GetAddressBytes()
        Return ((CLng(b(0)) * 256 + b(1)) * 256 + b(2)) * 256 + b(3)
    End Function
End Module
