' Checks two guards of the cloud transfer form. With an empty RPrefiks, both transfer buttons stop
' at a message and leave the web service mode and address untouched. A failed database copy shows
' exactly one message. The Finally block resets the shared settings for later tests.
Imports Fin

Public Class PrebaciCloudTests
    <Fact>
    Public Sub ATransferStoppedEarlyRestoresNothingAndLeavesTheWebServiceSettings()
        ZDekl.PREKO_WEB_SERVISA = False
        ZDekl.IP_webservisa = "server1"
        Try
            Using poruke As New Poruke, frm As New frmPrebaciCloud
                frm.Show()
                ' Unregistered: both transfers stop at their message.
                ZDekl.RPrefiks = ""
                poruke.Tekstovi.Clear()
                Klikni(frm, "btnPrebaciRed_Click")
                Klikni(frm, "btnPrebaci_Click")
                ' A count of two means each button gave exactly one message and neither went on to
                ' another dialog.
                Assert.Equal(2, poruke.Tekstovi.Count)
                Assert.All(poruke.Tekstovi, Sub(t) Assert.StartsWith("Ne možete prebaciti podatke na CLOUD", t))
                Assert.False(ZDekl.PREKO_WEB_SERVISA)
                Assert.Equal("server1", ZDekl.IP_webservisa)
                ' A backup that fails sends nothing and restores nothing.
                ZDekl.RPrefiks = "1234"
                poruke.Tekstovi.Clear()
                frm.PrebaciBazuNaCloud("Fin1Test2026")
                Assert.Equal({"Na mogu kopirati Fin1Test2026"}, poruke.Tekstovi)
            End Using
        Finally
            ZDekl.RPrefiks = ""
            ZDekl.IP_webservisa = "(local)"
        End Try
    End Sub
End Class
