Option Compare Text

Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.Text

Namespace Fin
Public Class frmIPAdrese
    ''' <summary>
    ''' Holds the comma-split pieces of the last geolocation response. Button1_Click fills it and
    ''' ProcitajJson reads it, so ProcitajJson needs Button1_Click to have run first.
    ''' </summary>
    Dim words As Object

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim Client As New System.Net.WebClient
            Dim vsIP, ip2, sNewIP2, sNewIP, vsAdr As Object
            ' The lookup reply is decoded as ASCII, and everything after it depends on the address
            ' being the text after the last colon in this reply.
            vsIP = System.Text.Encoding.ASCII.GetString(Client.DownloadData("http://www.nordaza.com:8089/api/getipadr"))

            ip2 = vsIP
            sNewIP = ""
            sNewIP2 = ip2
            Dim pos As Object = -1
            Do While pos <> 0
                pos = InStr(ip2, ":")
                If pos <> 0 Then
                    sNewIP = Strings.Left(ip2, pos - 1)
                    sNewIP2 = Strings.Right(ip2, Len(ip2) - pos)
                    ZDekl.LISTET7 = sNewIP
                    ip2 = sNewIP2
                Else
                    ZDekl.LISTET7 = ip2
                    ip2 = ""
                End If
                ' Both branches end here, so in the no-colon case ip2 takes back the last segment
                ' rather than the empty string set just above.
                ip2 = sNewIP2
            Loop
            TextBox1.Text = ip2


            vsAdr = "http://api.ipapi.com/"
            ' The address found above goes into the geolocation request path, so the country and
            ' city belong to that address.
            vsAdr = vsAdr + ip2
            vsAdr = vsAdr + "?access_key=YOUR_IPAPI_ACCESS_KEY"
            vsIP = System.Text.Encoding.UTF8.GetString(Client.DownloadData(vsAdr))
            ' Label1 is hidden at design time, so the raw geolocation reply stored here is not
            ' visible to the user.
            Label1.Text = vsIP
            words = vsIP.Split(","c)
            Dim cn As Object
            cn = ProcitajJson("country_name")
            ' The country and city panel appears only when a country_name value was found;
            ' otherwise it keeps its earlier state.
            If cn <> "" Then
                pnlIP.Visible = True
                txtCountry.Text = cn
                txtCity.Text = ProcitajJson("city")
            End If
        Catch ex As Exception
            ' A failure in either download, or while reading the reply, ends up here and is shown
            ' to the user as a message box.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The designer gives the text boxes placeholder text, and this clears it before the form
    ''' appears.
    ''' </summary>
    Private Sub frmIPAdrese_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        Label1.Text = ""
        Funkcije.Prevedi(Me, 0, ZDekl.JEZIK)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim hostName As String = Nothing
        Dim args As Object = ""
        ' Because args is set to an empty string on the line above, the length test below always
        ' takes the first branch and uses the local machine's name.
        Dim rx As Regex = New Regex("^[a-zA-Z]\w{1,39}$")

        If args.Length < 1 Then
            hostName = Dns.GetHostName()
            Console.WriteLine("Using current host: " & hostName)
            TextBox2.Text = hostName

        Else
            hostName = args(0)
            'regex with a max length of 40 and valid starting and ending characters
            If (Not rx.Match(hostName).Success) Then
                Console.WriteLine("Input string format not allowed.")
                Exit Sub
            End If
        End If
        ' Resolving the name fills TextBox3, and the call after it writes only to the console.
        IPAddresses(hostName)
        IPAddressAdditionalInfo()

    End Sub
    Public Sub IPAddresses(ByVal server As String)
        Try
            Dim ipEntry As IPHostEntry = Dns.Resolve(server)

            Dim addr As IPAddress() = ipEntry.AddressList

            Dim i As Integer
            For i = 0 To addr.Length - 1
                Console.WriteLine("AddressFamily: " & addr(i).AddressFamily.ToString())
                If addr(i).AddressFamily.ToString() = ProtocolFamily.InterNetworkV6.ToString() Then
                    Console.WriteLine("Scope Id: " & addr(i).ScopeId.ToString())
                End If
                Console.WriteLine("Address: " & addr(i).ToString())
                ' This runs once per address, so TextBox3 ends up showing the last entry in the
                ' address list. For a list of an IPv6 address followed by an IPv4 one, the IPv4
                ' address is shown.
                TextBox3.Text = addr(i).ToString
                Console.Write("AddressBytes: ")

                Dim bytes As Byte() = addr(i).GetAddressBytes()
                Dim j As Integer

                For j = 0 To bytes.Length - 1
                    Console.Write(CType(bytes(j), Integer))
                Next j

                Console.WriteLine(ControlChars.NewLine)
            Next i
        Catch exc As Exception
            ' A resolution failure also clears TextBox3 and is shown to the user.
            Console.WriteLine("[DoResolve] Exception: " & exc.ToString())
            TextBox3.Text = ""
            MessageBox.Show(exc.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes socket and loopback support details to the console only and changes nothing on the
    ''' form.
    ''' </summary>
    Private Shared Sub IPAddressAdditionalInfo()
        Try
            Console.WriteLine(ControlChars.NewLine & "SupportsIPv4: " & Socket.SupportsIPv4.ToString())

            Console.WriteLine("SupportsIPv6: " & Socket.SupportsIPv6.ToString())

            If Socket.SupportsIPv6 Then
                Console.WriteLine(ControlChars.NewLine & "IPv6Any: " & IPAddress.IPv6Any.ToString())
                Console.WriteLine("IPv6Loopback: " & IPAddress.IPv6Loopback.ToString())
                Console.WriteLine("IPv6None: " & IPAddress.IPv6None.ToString())
                Console.WriteLine("IsLoopback(IPv6Loopback): " & IPAddress.IsLoopback(IPAddress.IPv6Loopback).ToString())

            End If

            Console.WriteLine("IsLoopback(Loopback): " & IPAddress.IsLoopback(IPAddress.Loopback).ToString())

        Catch exc As Exception
            Console.WriteLine("[IPAddresses] Exception: " & exc.ToString())
        End Try
    End Sub
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Marking every key press as handled stops typed characters from reaching the box, which
        ' makes it read-only for the keyboard. TextBox2 and TextBox3 do the same.
        e.Handled = True
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        e.Handled = True
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        e.Handled = True
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged

    End Sub


    Public Function GetIPAddress() As String
        Dim strIPAddress As String
        ' Get the IP address of the current machine
        Dim ipHost As IPHostEntry = System.Net.Dns.GetHostEntry(Dns.GetHostName)
        ' GetValue(0) takes the first resolved address, which can be IPv6. An empty address list
        ' makes this throw.
        strIPAddress = ipHost.AddressList.GetValue(0).ToString()
        Return strIPAddress
    End Function
    Public Function GetIPAddress2() As String


    End Function

    Public Function IPadresa()
        Dim sIP As String = ""
        Dim ep As System.Net.IPEndPoint

        Dim client As New System.Net.Sockets.TcpClient
        ' The TCP connection is made only to read its remote endpoint, and that address and port
        ' are shown in a message box.
        client.Connect("www.microsoft.com", 80)
        ep = client.Client.RemoteEndPoint
        MsgBox(ep.Address.ToString() & "  " & ep.Port.ToString)
        client.Close()
    End Function

    ''' <summary>
    ''' Reads one key's value out of words with no JSON parser. Each piece loses its quotes and
    ''' braces and is split at its first colon. With Option Compare Text the key match ignores case.
    ''' The result is an empty string when no piece has the key.
    ''' </summary>
    Public Function ProcitajJson(ByVal kljuc) As Object
        Dim wordline As String
        Dim vs, vs1, vs2, pos, s As Object
        ProcitajJson = ""
        For Each wordline In words
            vs = wordline
            vs = Replace(vs, """", "")
            vs = Replace(vs, "{", "")
            vs = Replace(vs, "}", "")
            s = vs
            vs1 = ""
            vs2 = ""
            pos = -1
            pos = InStr(s, ":")
            If pos <> 0 Then
                vs1 = Strings.Left(s, pos - 1)
                ' The value is everything after the first colon. For a nested piece like
                ' "location":{"id":5, key "location" returns "id:5".
                vs2 = Strings.Right(s, Len(s) - pos)
                ZDekl.LISTET7 = vs1
                s = vs2
            Else
                ZDekl.LISTET7 = s
                s = ""
            End If
            If vs1 = kljuc Then
                ProcitajJson = vs2
                Exit Function
            End If

        Next
    End Function

End Class
End Namespace
