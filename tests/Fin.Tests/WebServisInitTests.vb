' Exercises the web service setup form against real settings files in the test's base directory.
' UzNovuPostavu gives each test a fresh setup and clears the preview flag and the created files
' afterwards. The tests cover saving and reloading the direct mode with credentials, the panel
' each choice shows, a case-sensitive password check against an injected user table, reading a
' module's web service settings, and what OK does once a trial has run out.
Imports System.IO
Imports System.Xml
Imports Fin

Public Class WebServisInitTests
    Private ReadOnly baza As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>
    ''' The type is spliced into the XPath, so it must hold no apostrophe. A missing item makes
    ''' SelectSingleNode return Nothing, and reading InnerText then throws.
    ''' </summary>
    Private Function Stavka(ByVal putanja As String, ByVal tip As String) As String
        Dim xmlDoc As New XmlDocument
        xmlDoc.Load(putanja)
        Return xmlDoc.SelectSingleNode("//Stavka[@type='" & tip & "']").InnerText
    End Function

    ''' <summary>
    ''' Runs a test on new cloud settings beside a module's own settings, which force the direct mode.
    ''' </summary>
    Private Sub UzNovuPostavu(ByVal test As Action)
        File.Delete(baza & "\CloudIni.XML")
        File.WriteAllText(baza & "KnjigIni.XML", "<Postava/>")
        Try
            test()
        Finally
            ZDekl.SAMOPREGLED = False
            File.Delete(baza & "KnjigIni.XML")
            ' File.Delete does nothing for an absent file, so this cleanup holds even when a test
            ' never created the settings file.
            File.Delete(ZDekl.PostavaSQLPath)
        End Try
    End Sub

    <Fact>
    Public Sub CreatesTheSettingsReadsThemBackAndOkSavesTheDirectMode()
        UzNovuPostavu(
            Sub()
                Using poruke As New Poruke, frm As New frmWebServisInit
                    frm.Show()
                    ' Showing the form is enough to create the settings file, before any button is
                    ' pressed.
                    Assert.True(File.Exists(ZDekl.PostavaSQLPath))
                    Assert.True(frm.rbtDirektno.Checked)
                    frm.txtSQLLoginID.Text = "korisnik"
                    frm.txtSQLPassword.Text = "tajna"
                    frm.chkZapamti.Checked = True
                    Klikni(frm, "btnIzlaz_Click")
                    Assert.False(frm.Visible)
                End Using
                ' After OK, lokalniSQL 0 and demoSQL 1 record the direct choice, and the password
                ' is stored in a form other than what was typed.
                Assert.Equal("0", Stavka(ZDekl.PostavaSQLPath, "lokalniSQL"))
                Assert.Equal("1", Stavka(ZDekl.PostavaSQLPath, "demoSQL"))
                Assert.Equal("korisnik", Stavka(ZDekl.PostavaSQLPath, "SQLLoginID"))
                Assert.NotEqual("tajna", Stavka(ZDekl.PostavaSQLPath, "SQLPassword"))
                ' Without the module file the direct mode is no longer forced, so the second
                ' form's values must come back from the saved file, with the password restored to
                ' its typed text.
                File.Delete(baza & "KnjigIni.XML")
                Using poruke As New Poruke, frm As New frmWebServisInit
                    frm.Show()
                    Assert.True(frm.rbtDirektno.Checked)
                    Assert.Equal("korisnik", frm.txtSQLLoginID.Text)
                    Assert.Equal("tajna", frm.txtSQLPassword.Text)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub EachChoiceShowsItsPanelAndAnEmptyEmailIsRefused()
        UzNovuPostavu(
            Sub()
                Using poruke As New Poruke, frm As New frmWebServisInit
                    frm.Show()
                    ' A panel shown lies whole inside its parent, and the parent inside the window.
                    Dim cijeli = Sub(panel As Control)
                                     Assert.True(panel.Visible, panel.Name)
                                     Assert.True(panel.Parent.ClientRectangle.Contains(panel.Bounds), panel.Name)
                                 End Sub
                    frm.rbtInternetSQL.PerformClick()
                    For Each k As Control In {frm.pnlDemo3, frm.Button1, frm.btnIzlaz}
                        cijeli(k)
                    Next
                    Assert.False(frm.pnlSQL.Visible)
                    frm.rbtKorisnik.PerformClick()
                    cijeli(frm.pnlKorisnik)
                    Assert.False(frm.pnlDemo2.Visible)
                    Assert.True(frm.Button1.Enabled)
                    frm.rbtDemo.PerformClick()
                    cijeli(frm.pnlDemo2)
                    Assert.False(frm.pnlKorisnik.Visible)
                    frm.btnDemo.PerformClick()
                    cijeli(frm.pnlDemo4)
                    poruke.Tekstovi.Clear()
                    frm.btnTrazi.PerformClick()
                    Assert.Equal({"Niste upisali e-mail adresu."}, poruke.Tekstovi)
                    frm.rbtDirektno.PerformClick()
                    cijeli(frm.pnlSQL)
                    Assert.False(frm.pnlDemo3.Visible)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub TheLoginTestRefusesAPasswordInOtherLetters()
        UzNovuPostavu(
            Sub()
                Using poruke As New Poruke, frm As New frmWebServisInit
                    frm.Show()
                    ' The cloud's users, as Load would read them.
                    Dim korisnici As New DataTable("Korisnici")
                    korisnici.Columns.Add("LoginID")
                    korisnici.Columns.Add("Password")
                    korisnici.Rows.Add("ana", "Tajna")
                    Dim dv As New DataView(korisnici)
                    Dim polje = Function(ime As String) GetType(frmWebServisInit).GetField(ime, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    ' The form's user list is replaced through its private fields, with the
                    ' currency manager taken from the form's BindingContext for the same view, so
                    ' the login check finds ana in this table.
                    polje("KorisniciDV").SetValue(frm, dv)
                    polje("KorisniciCM").SetValue(frm, frm.BindingContext(dv))
                    frm.rbtInternetSQL.PerformClick()
                    frm.rbtKorisnik.PerformClick()
                    frm.txtSQLLoginID.Text = "ana"
                    ' These are the same letters as the stored Tajna but in lower case, so a
                    ' refusal shows the comparison is case-sensitive.
                    frm.txtSQLPassword.Text = "tajna"
                    poruke.Tekstovi.Clear()
                    Klikni(frm, "Button1_Click")
                    Assert.Equal({"Pogrešna lozinka."}, poruke.Tekstovi)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub ReadsTheModulesWebServiceSettings()
        ' With TMODUL set to 1, the settings checks use FinIni.XML, as the file's absence and then
        ' presence below show.
        ZDekl.TMODUL = 1
        Try
            Using frm As New frmWebServisInit
                File.Delete(baza & "FinIni.XML")
                Assert.False(frm.PostojiLiPostava())
                File.WriteAllText(baza & "FinIni.XML", "<Postava><Stavka type=""IP_webservisa"">server1</Stavka>" &
                    "<Stavka type=""NacinPristupaWS"">3x</Stavka><Stavka type=""CrdntKorisnIme"">ime</Stavka></Postava>")
                ZDekl.CrdntLozinka = "prije"
                Assert.True(frm.PostojiLiPostava())
                frm.UcitajWSPostavu()
                Assert.Equal("server1", ZDekl.IP_webservisa)
                Assert.Equal(3.0, ZDekl.NacinPristupaWS)
                Assert.Equal("ime", ZDekl.CrdntKorisnIme)
                ' The file has no password item, so the value set before loading stays as it was.
                Assert.Equal("prije", ZDekl.CrdntLozinka)
            End Using
        Finally
            ZDekl.TMODUL = 0
            File.Delete(baza & "FinIni.XML")
        End Try
    End Sub
    <Fact>
    Public Sub AnExpiredTrialOnlyPreviewsAndAnExpiredCloudIsRefused()
        UzNovuPostavu(
            Sub()
                Using poruke As New Poruke, frm As New frmWebServisInit
                    frm.Show()
                    frm.rbtInternetSQL.Checked = True
                    ' With 0 days left on the cloud trial, OK keeps the form open with a single
                    ' message, yet it has already written lokalniSQL 1 for the cloud choice.
                    frm.lblBrojDana.Text = "0 dana"
                    poruke.Tekstovi.Clear()
                    Klikni(frm, "btnIzlaz_Click")
                    Assert.True(frm.Visible)
                    Assert.StartsWith("Isteklo vam je vrijeme", poruke.Tekstovi.Single())
                    Assert.Equal("1", Stavka(ZDekl.PostavaSQLPath, "lokalniSQL"))
                    frm.rbtDirektno.Checked = True
                    ' An expired direct trial is let through for preview only: SAMOPREGLED turns
                    ' on and the form closes.
                    frm.lblBrojDanaSQL.Text = "0 dana"
                    Klikni(frm, "btnIzlaz_Click")
                    Assert.True(ZDekl.SAMOPREGLED)
                    Assert.False(frm.Visible)
                End Using
            End Sub)
    End Sub
End Class
