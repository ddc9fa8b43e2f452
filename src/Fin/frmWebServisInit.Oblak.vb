Option Compare Text

Namespace Fin
Partial Public Class frmWebServisInit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Choosing the cloud enables OK and loads the cloud's users; CheckedChanged has already
    ''' shown the cloud's panel.
    ''' </summary>
    Private Sub rbtInternetSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtInternetSQL.Click
        btnIzlaz.Enabled = True
        UcitajDS()
    End Sub

    ''' <summary>
    ''' The DEMO user sees the demo's panel once its prefix is known, else the button that
    ''' activates the demo.
    ''' </summary>
    Private Sub rbtDemo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtDemo.CheckedChanged
        If rbtDemo.Checked Then
            pnlKorisnik.Visible = False
            pnlDemo.Visible = (SQLPrefiks <> "")
            pnlDemo2.Visible = (SQLPrefiks = "")
            pnlDemo4.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The registered cloud user sees the login and password.
    ''' </summary>
    Private Sub rbtKorisnik_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtKorisnik.CheckedChanged
        If rbtKorisnik.Checked Then
            pnlKorisnik.Visible = True
            pnlDemo.Visible = False
            pnlDemo2.Visible = False
            pnlDemo4.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The demo can be tested once its prefix is known.
    ''' </summary>
    Private Sub rbtDemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtDemo.Click
        lblDemo.Text = "DEMO"
        Button1.Enabled = (SQLPrefiks <> "")
    End Sub

    Private Sub rbtKorisnik_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtKorisnik.Click
        lblDemo.Text = "Registrirani korisnik"
        Button1.Enabled = True
        txtSQLLoginID.Focus()
    End Sub

    ''' <summary>
    ''' Activating the demo asks for the e-mail to which its code is sent.
    ''' </summary>
    Private Sub btnDemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDemo.Click
        pnlDemo2.Visible = False
        pnlDemo4.Visible = True
        txtEmail.Focus()
    End Sub

    ''' <summary>
    ''' A known e-mail gets its code again (ProvjeriEmail); a new one becomes a DEMO user with a
    ''' code of its own.
    ''' </summary>
    Private Sub btnTrazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrazi.Click
        If txtEmail.Text = "" Then
            MsgBox("Niste upisali e-mail adresu.")
            txtEmail.Focus()
            Exit Sub
        End If
        Dim postoji = ProvjeriEmail(txtEmail.Text)
        ' Nothing means the cloud's users could not be searched, and ProvjeriEmail has said so.
        If postoji IsNot Nothing AndAlso postoji = False Then
            NoviDemoKorisnik(txtEmail.Text)
        End If
    End Sub

    ''' <summary>
    ''' Adds a DEMO user for the e-mail to the cloud's users, with a new four-digit prefix and code
    ''' and 30 days from the server's date, then mails the code.
    ''' </summary>
    Private Sub NoviDemoKorisnik(ByVal temail As String)
        Try
            DajVrijeme()
            Dim slucajni As New Random
            Dim prefiks As String
            KorisniciDV.Sort = "Prefiks"
            Do
                prefiks = slucajni.Next(1000, 10000).ToString
            Loop While KorisniciDV.Find(prefiks) > -1
            Dim tcode = slucajni.Next(100000, 1000000).ToString
            Dim danas As Date = DateValue(dtServerDateTime)
            Dim r As DataRow = dsKorisnici.Tables("Korisnici").NewRow
            r("Email") = temail
            r("Code") = tcode
            r("Prefiks") = prefiks
            r("Demo") = 1
            r("DatumPrijave") = danas
            r("DatumIsteka") = danas.AddDays(30)
            dsKorisnici.Tables("Korisnici").Rows.Add(r)
            SpremiDataSet()
            PosaljiMail(tcode)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Tests the cloud's SQL Server with the registered user's login and password, or with the
    ''' demo's prefix; on success the user's panel shows and the server counts as tested.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim uspjeh
        If rbtKorisnik.Checked Then
            uspjeh = NadjiKorisnika(txtSQLLoginID.Text, txtSQLPassword.Text)
        Else
            uspjeh = NadjiPrefiks(SQLPrefiks)
        End If
        If uspjeh = True Then
            ImeServera = DeKriptiraj(":6157=5=7<<@")
            pnlDemo.Visible = True
            MsgBox("Uspješan test Nordaza SQL Servera." + Chr(13) + "Za nastavak kliknite OK.")
        End If
    End Sub
End Class
End Namespace
