' Tests the IP address form in two ways. Its JSON reader is fed a reply already split into pieces
' through the private words field. Its lookup button is run end to end against a local TCP
' listener served by IPServis, reached through the default web proxy and backed by a temporary
' range table. The Finally block restores the proxy and deletes the table.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports Fin

Public Class FrmIPAdreseTests
    <Fact>
    Public Sub ProcitajJsonReadsAKeyANestedValueAndNothingForAMissingKey()
        Using frm As New frmIPAdrese
            Dim odgovor = "{""ip"":""127.0.0.1"",""country_name"":""Croatia"",""location"":{""geoname_id"":3186886,""capital"":""Zagreb""},""city"":""Zagreb""}"
            ' ProcitajJson works on comma-split pieces, so the nested object spans two of them;
            ' asking for location yields only the first inner key and value, without quotes, as
            ' the next assertion shows.
            GetType(frmIPAdrese).GetField("words", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(frm, odgovor.Split(","c))
            Assert.Equal("Croatia", frm.ProcitajJson("country_name"))
            Assert.Equal("geoname_id:3186886", frm.ProcitajJson("location"))
            Assert.Equal("Zagreb", frm.ProcitajJson("capital"))
            Assert.Equal("", frm.ProcitajJson("region_name"))
        End Using
    End Sub

    <Fact>
    Public Sub Button1ShowsTheAddressTheServiceSawAndItsCountryAndCityFromTheTable()
        Dim tablica = Path.GetTempFileName()
        File.WriteAllText(tablica, "10.0.0.0,10.255.255.255,Slovenia,Ljubljana" & vbLf & "127.0.0.0,127.255.255.255,Croatia,Čakovec" & vbLf)
        ' The stand-in on a free loopback port; its thread ends with the test run.
        Dim slusac As New TcpListener(IPAddress.Loopback, 0)
        slusac.Start()
        Call New Thread(Sub() IPServis.Posluzi(slusac, tablica)) With {.IsBackground = True}.Start()
        ' What Mono makes of http_proxy=http://127.0.0.1:PORT, set here as the variable is read only once.
        Dim prije = WebRequest.DefaultWebProxy
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & CType(slusac.LocalEndpoint, IPEndPoint).Port)
        Try
            Using frm As New frmIPAdrese, poruke As New Poruke
                frm.Show()
                Klikni(frm, "Button1_Click")
                Assert.Empty(poruke.Tekstovi)
                Assert.Equal("127.0.0.1", frm.TextBox1.Text)
                Assert.True(frm.pnlIP.Visible)
                Assert.Equal("Croatia", frm.txtCountry.Text)
                Assert.Equal("Čakovec", frm.txtCity.Text)
            End Using
        Finally
            WebRequest.DefaultWebProxy = prije
            File.Delete(tablica)
        End Try
    End Sub
End Class
