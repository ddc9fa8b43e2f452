' Presses the activation form's button with no code, then a wrong one, expecting both refusals in
' order and no activation; every test in the assembly runs serially.
Imports Fin

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class AktiviranjeTests
    <Fact>
    Public Sub RefusesAnEmptyAndAWrongCodeAndStaysUnactivated()
        Using frm As New frmAktiviranje, poruke As New Poruke
            frm.Show()
            Klikni(frm, "btnAktiviraj_Click")
            frm.TextBox1.Text = "123"
            Klikni(frm, "btnAktiviraj_Click")
            Assert.Equal({"Niste upisali kod.", "Pogrešan kod."}, poruke.Tekstovi)
            Assert.False(ZDekl.AKTIVIRANO)
        End Using
    End Sub
End Class
