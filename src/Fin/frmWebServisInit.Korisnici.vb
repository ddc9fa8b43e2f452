' Looks up cloud demo users by e-mail and confirms their codes. UcitajDS loads the cloud's
' Korisnici table once into dsKorisnici, with the view KorisniciDV and its currency manager
' KorisniciCM. ProvjeriEmail and PotvrdiCode then find a row by e-mail: the first mails the stored
' code again through PosaljiMail, and the second checks the typed code and expiry and copies the
' row's prefixes, module fields and limits into shared fields. btnPotvrdi_Click shows the result,
' and SpremiDataSet writes the login date back, so UcitajDS must succeed before the others run.
Option Compare Text

Imports System.Data
Imports System.Net.Mail

Namespace Fin
Partial Public Class frmWebServisInit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Commits any edit in progress on the Korisnici table's binding manager first, so HasChanges
    ''' sees it. The changes are then written through StrSQLP(1), the query UcitajDS filled the
    ''' table with, which the command builder in UpdateDstLok needs to build its commands.
    ''' </summary>
    Public Sub SpremiDataSet()
        BindingContext(dsKorisnici.Tables("Korisnici")).EndCurrentEdit()

        If dsKorisnici.HasChanges Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            DAcc.UpdateDstLok(StrSQLP(1), IMEMDB, "Korisnici", dsKorisnici, tconstr2)

            ' Marks every row unchanged after the write, so a second call finds no changes and
            ' sends nothing.
            dsKorisnici.AcceptChanges()

        End If
    End Sub

    ''' <summary>
    ''' True when the e-mail is among the loaded users, after telling the user and mailing that
    ''' row's code again to the address in txtEmail. False when it is absent.
    ''' </summary>
    Public Function ProvjeriEmail(temail)

        Try
            Dim lRetValue As Boolean, x

            lRetValue = False

            ' DataView.Find searches the sort key, so the view is sorted by Email and unfiltered
            ' first. Find gives the row's index in that order, or -1.
            KorisniciDV.Sort = "Email"
            KorisniciDV.RowFilter = ""
            x = -1
            x = KorisniciDV.Find(temail)
            If x > -1 Then
                lRetValue = True

                Dim tporuka, tcode, tprijava
                tcode = "" : tprijava = ""

                ' The currency manager is bound to this view, so Position counts rows in the same
                ' Email order and Current becomes the found row.
                KorisniciCM.Position = x
                Dim rm As DataRowView
                Dim r As DataRow
                rm = KorisniciCM.Current
                r = rm.Row
                tcode = r("Code")
                tprijava = DateValue(r("DatumPrijave")).ToShortDateString

                tporuka = "Email " + temail + " već postoji u našoj bazi." + Chr(13)
                tporuka = tporuka + "Šifra je već poslana vaš mail " + tprijava + "." + Chr(13) + Chr(13)
                tporuka = tporuka + "Šaljemo vam ponovo šifru na vaš mail..."

                MsgBox(tporuka)

                PosaljiMail(tcode)

            Else

                lRetValue = False

            End If

            ProvjeriEmail = lRetValue

        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message)
            MsgBox("Neuspješna provjera e-maila." + Chr(13) + _
                    "Provjerite da li ste ispravno upisali ime servera" + Chr(13) + _
                    "korisničko ime i lozinku.")
        End Try

    End Function

    ''' <summary>
    ''' Mails tcode to the address in txtEmail, not to a parameter. The server, account and sender
    ''' come from DeKriptiraj of strings held here.
    ''' </summary>
    Public Sub PosaljiMail(ByVal tcode)


        Try

            Dim tSMTPServer, tAddTo, tAccountName, tPassword, tFromMail
            tSMTPServer = ""
            tAccountName = ""
            tPassword = ""
            tFromMail = ""

            Me.tSMTPServer = DeKriptiraj("nclp3s{{7|~")
            Me.tAccountName = DeKriptiraj("bfdghu")
            Me.tPassword = DeKriptiraj("{di<toi~>Bb")
            Me.tFromMail = DeKriptiraj("bfdghuGimkno|<r" & ChrW(127) & "~")

            ' The locals share the fields' names, so Me. picks the fields, which keep the decoded
            ' values after the call.
            tSMTPServer = Me.tSMTPServer
            tAccountName = Me.tAccountName
            tPassword = Me.tPassword
            tFromMail = Me.tFromMail

            tAddTo = txtEmail.Text
            Dim mail As New System.Net.Mail.MailMessage()

            Dim tFromName1 = "Nordaza"

            mail.From = New Net.Mail.MailAddress(tFromMail, tFromName1)
            mail.To.Add(tAddTo)

            Dim tcode1
            tcode1 = "Nordaza.NET šifra za aktiviranje DEMO korisnika." + Chr(10)
            tcode1 = tcode1 + "CLOUD (Nordaza.NET SQL Server na internetu)" + Chr(10) + Chr(10)
            tcode1 = tcode1 + "Vaša šifra je  " + tcode.ToString + Chr(10) + Chr(10)
            tcode1 = tcode1 + "Vratite se u prozor SQL Server Init, upišite šifru i kliknite Potvrdi."
            Dim tSubject = "Nordaza DEMO code"
            mail.Subject = tSubject
            mail.Body = tcode1

            mail.Priority = Net.Mail.MailPriority.Normal

            Dim SmtpMail As New SmtpClient(tSMTPServer)

            ' Credentials are set only when both the account and the password are non-empty.
            ' Otherwise the client sends with its defaults.
            If tAccountName <> "" And tPassword <> "" Then
                Dim basicAuth As New System.Net.NetworkCredential(CStr(tAccountName), CStr(tPassword))
                SmtpMail.Credentials = basicAuth
            End If

            ' frmStatus.Show refreshes at once, so the message is painted before Send blocks this
            ' thread until the server answers.
            frmStatusMessage2 = New frmStatus
            frmStatusMessage2.Show("Šaljem mail ..." + Chr(13) + prc("Pričekajte... "))

            SmtpMail.Send(mail)

            frmStatusMessage2.Close()

            MsgBox("Na Vaš eMail je uspješno poslana šifra." + Chr(13) + _
                    "Pročitajte šifru iz eMaila, upišite šifru i kliknite Potvrdi.")

        Catch ex As Exception
            frmStatusMessage2.close()
            Windows.Forms.MessageBox.Show(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Loads the cloud users once per form. DSucitan turns True only after the whole load succeeds,
    ''' so a failed attempt is tried again on the next call.
    ''' </summary>
    Public Sub UcitajDS()
        Try

            If DSucitan = True Then Return

            frmStatusMessage2 = New frmStatus
            frmStatusMessage2.Show("Tražim SQL Server ..." + Chr(13) + prc("Pričekajte... "))

            Dim tServer, tlogin

            tServer = DeKriptiraj(":6157=5=7<<@")
            tlogin = DeKriptiraj("nLnw}t_O,s<")

            tconstr2 = "Data Source=" + tServer + "; Initial Catalog=Cloud; User ID=sa; Password=" + tlogin + "; Network Library=dbmssocn;"

            DAcc = New DataAccessLayer.DataAccess

            ' Index 1 is used because XMLDataSetLok reads its query and table-name arrays from 1
            ' to n. The filter keeps rows with SrbHrv above -3.
            StrSQLP(1) = "SELECT * FROM Korisnici where SrbHrv>-3"

            ImenaTablica(1) = "Korisnici"
            ' Merge adds the rows into the existing dsKorisnici, so bindings to that data set stay
            ' valid.
            dsKorisnici.Merge(DAcc.XMLDataSetLok(1, StrSQLP, ImenaTablica, IMEMDB, tconstr2))

            KorisniciDV = New DataView
            With KorisniciDV
                .Table = dsKorisnici.Tables("Korisnici")
                .AllowDelete = True
                .AllowEdit = True
                .AllowNew = True
                .Sort = "Idb"
            End With
            ' The manager comes from the view, not the table, so its positions follow the view's
            ' current sort.
            KorisniciCM = DirectCast(BindingContext(KorisniciDV), CurrencyManager)

            frmStatusMessage2.close()

            DSucitan = True

        Catch ex As Exception
            frmStatusMessage2.close()
            Dim tstr
            tstr = "Ne mogu pronaći Nordaza.NET WEB SQL Server." & Chr(13) & Chr(13)
            tstr = tstr + "Provjerite vezu s internetom."
            Windows.Forms.MessageBox.Show(tstr)

            ' On failure the settings fall back to tPost 0, lokalniSQL 1 (which btnIzlaz_Click
            ' reads as not direct) and demoSQL "1" (the non-demo value).
            tPost = 0
            lokalniSQL = 1
            demoSQL = "1"

        End Try
    End Sub

    ''' <summary>
    ''' Checks the e-mail, then the code, and focuses the first empty box. PotvrdiCode runs only
    ''' when both are filled, and a True result opens the demo panel.
    ''' </summary>
    Private Sub btnPotvrdi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPotvrdi.Click


        If txtEmail.Text = "" Then
            MsgBox("Niste upisali e-mail adresu.")
            txtEmail.Focus()

        ElseIf txtCode.Text = "" Then
            MsgBox("Niste upisali šifru.")
            txtCode.Focus()

        ElseIf PotvrdiCode(txtEmail.Text, txtCode.Text) = True Then
            MsgBox("Šifra potvrđena.")
            pnlDemo.Visible = True
            pnlDemo4.Visible = False
            Button1.Enabled = True
            lblDemoPrefiks.Text = SQLPrefiks + "   " + RPrefiks

            ' tUkVelicina is filled by UkVelicina only while it is 0, so a later confirmation
            ' reuses the earlier size.
            If tUkVelicina = 0 Then
                tUkVelicina = UkVelicina()
            End If

            lblMaxProstor.Text = WMaxProstor.ToString + " MB"
            lblProstor.Text = tUkVelicina.ToString + " MB"
            lblEmail.Text = SQLEmail

            DUGME = True


        End If

    End Sub

    ''' <summary>
    ''' Finds the e-mail, copies the row into shared fields, then checks the code and the days left.
    ''' It returns True only for a found e-mail, a matching code and at least one day left, after
    ''' which the last-login date is saved.
    ''' </summary>
    Public Function PotvrdiCode(ByVal temail, ByVal ncode) As Object

        Try
            Dim lRetValue As Boolean, x, s, t, Datiste, DatPrijave

            DajVrijeme()

            lRetValue = False

            KorisniciDV.Sort = "Email"
            KorisniciDV.RowFilter = ""
            x = -1
            x = KorisniciDV.Find(temail)
            If x > -1 Then

                Dim pcode, tprijava
                pcode = "" : tprijava = ""

                DirectCast(KorisniciCM, CurrencyManager).Position = x
                Dim rm As DataRowView
                Dim r As DataRow
                rm = DirectCast(KorisniciCM, CurrencyManager).Current
                r = rm.Row
                pcode = r("Code")
                tprijava = DateValue(r("DatumPrijave")).ToShortDateString

                ' The row is copied before the code is compared, so these fields and lblBrojDana
                ' change even for a wrong code. A DBNull column keeps the field's earlier value,
                ' and a DBNull RPrefiks becomes empty.
                SQLPrefiks = r("Prefiks")
                RPrefiks = r("RPrefiks")
                If IsDBNull(RPrefiks) Then RPrefiks = ""
                SQLEmail = r("Email")
                If Not IsDBNull(r("Fin")) Then
                    TFin = r("Fin")
                End If
                If Not IsDBNull(r("Rob")) Then
                    TRob = r("Rob")
                End If
                If Not IsDBNull(r("Mlp")) Then
                    TMlp = r("Mlp")
                End If
                If Not IsDBNull(r("Mat")) Then
                    TMat = r("Mat")
                End If
                If Not IsDBNull(r("Proiz")) Then
                    TProiz = r("Proiz")
                End If
                If Not IsDBNull(r("Pla")) Then
                    TPla = r("Pla")
                End If
                If Not IsDBNull(r("Osnsr")) Then
                    TOsnsr = r("Osnsr")
                End If
                If Not IsDBNull(r("Szr")) Then
                    TSzr = r("Szr")
                End If
                If Not IsDBNull(r("Blag")) Then
                    TBlag = r("Blag")
                End If
                If Not IsDBNull(r("Putn")) Then
                    TPutn = r("Putn")
                End If
                If Not IsDBNull(r("Kam")) Then
                    TKam = r("Kam")
                End If
                If Not IsDBNull(r("Virm")) Then
                    TVirm = r("Virm")
                End If
                If Not IsDBNull(r("Kontr")) Then
                    TKontr = r("Kontr")
                End If
                If Not IsDBNull(r("Hon")) Then
                    THon = r("Hon")
                End If
                If Not IsDBNull(r("BrojKrsnk")) Then
                    TtkBrojKrsnk = r("BrojKrsnk")
                End If
                If Not IsDBNull(r("MaxBrFirmi")) Then
                    WMaxBrFirmi = r("MaxBrFirmi")
                End If
                If Not IsDBNull(r("MaxProstor")) Then
                    WMaxProstor = r("MaxProstor")
                End If

                DatPrijave = DateValue(tprijava)
                Datiste = DateValue(r("DatumIsteka")).ToShortDateString
                t = DateValue(dtServerDateTime)
                ' Counts days from today (the date of dtServerDateTime) to expiry, with negative
                ' values raised to 0. Expiry three days ahead gives "3 dana" in red, since it is
                ' at most 5. Expiry today or earlier gives "0 dana", which refuses the code here
                ' and is the text btnIzlaz_Click treats as expired.
                s = DateDiff("d", t, Datiste)
                If s < 0 Then
                    s = 0
                End If

                lblBrojDana.Text = s.ToString + " dana"

                If s <= 5 Then
                    lblBrojDana.ForeColor = Color.Red
                End If
                If s <= 5 Then
                    lblBrojDana.ForeColor = Color.Red
                End If

                Dim tporuka
                tporuka = "Email " + temail + " je pronađen u našoj bazi." + Chr(13)
                tporuka = tporuka + "Neispravna vam je šifra"
                tporuka = tporuka + Chr(13) + Chr(13)
                tporuka = tporuka + "Upišite ispravnu šifru."

                ' Under Option Compare Text this comparison ignores case when both sides are
                ' strings.
                If ncode <> pcode Then
                    lRetValue = False
                    MsgBox(tporuka)
                Else
                    If s = 0 Then
                        lRetValue = False
                        Dim tporuka1

                        tporuka1 = "Za email " + temail + " vrijeme je isteklo." + Chr(13)
                        MsgBox(tporuka1)
                    Else
                        lRetValue = True
                    End If
                End If
            Else
                Dim tporuka1
                tporuka1 = "Email " + temail + " nije pronađen u našoj bazi."
                MsgBox(tporuka1)
                lRetValue = False
            End If

            If lRetValue Then

                Dim tFin1, rm1
                Dim t1 = DateValue(dtServerDateTime)

                ' x is still the found index, so the manager is moved back to that row before the
                ' login date is set and SpremiDataSet writes it to the cloud.
                If x > -1 Then

                    DirectCast(KorisniciCM, CurrencyManager).Position = x
                    rm1 = DirectCast(DirectCast(KorisniciCM, CurrencyManager).Current, DataRowView)
                    tFin1 = rm1.Row
                    tFin1("DatumZadnjegUlaska") = t1

                    tFin1.EndEdit()
                    SpremiDataSet()

                End If

            End If

            PotvrdiCode = lRetValue


        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message)
            MsgBox("Neuspješna potvrda šifre." + Chr(13) + _
                "Provjerite da li ste ispravno upisali ime servera" + Chr(13) + _
                "korisničko ime i lozinku.")
        End Try

    End Function

End Class
End Namespace
