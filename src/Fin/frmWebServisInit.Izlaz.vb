Option Compare Text
Imports System.io
Imports System.Xml
Namespace Fin
Partial Public Class frmWebServisInit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the chosen connection and then commits it: hosted use is refused on an expired
    ''' licence, and may be refused on a full quota or an inactive module. It then sets the shared
    ''' mode flags and writes the settings through PromijeniStavkuSQL. DUGME ends True only when the
    ''' dialog closes here; the expiry and quota exits set it False, and the inactive-module exit
    ''' leaves it as it was.
    ''' </summary>
    Private Sub btnIzlaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIzlaz.Click
        ' Message buffers, one per warning, all typed Object.
        Dim aPor, bPor, cPor, dPor, ePor, fPor

        If rbtInternetSQL.Checked Then
            ' Under Option Compare Text this string equality ignores case. The first counter is
            ' checked before lblBrojDana2, so one expired counter is enough to stop.
            If lblBrojDana.Text = "0 dana" Then
                ' A demo user with the customer panel hidden gets the demo-expiry text with its
                ' grace period. Everyone else is told to contact the distributor.
                If rbtDemo.Checked And Not pnlKorisnik.Visible Then
                    aPor = "Isteklo vam je vrijeme  " & lblDatumIsteka.Text & " ."
                    aPor = aPor + vbCr + vbCr + "Ako odlučite postati naš korisnik, vašu licencu ćemo označiti kao radnu"
                    aPor = aPor + vbCr + "i možete nastaviti rad s istim podacima."
                    aPor = aPor + vbCr + vbCr + "Nakon isteka Vaši DEMO podaci će biti dostupni još 15 dana."
                    aPor = aPor + vbCr + "Poslije toga će biti obrisani sa servera."
                    MsgBox(aPor)
                Else

                    bPor = "Isteklo vam je vrijeme  " & lblDatumIsteka.Text & " ."
                    bPor = bPor + vbCr + vbCr + "Obratite se Vašem Nordaza.NET distrubuteru."
                    MsgBox(bPor)
                End If
                DUGME = False
                Exit Sub
            End If
            ' Same expiry test on the second counter, reached only when the first one has days
            ' left.
            If lblBrojDana2.Text = "0 dana" Then
                If rbtDemo.Checked And Not pnlKorisnik.Visible Then
                    cPor = "Isteklo vam je vrijeme. " & lblDatumIsteka.Text & " ."
                    cPor = cPor + vbCr + vbCr + "Nakon isteka Vaši DEMO podaci će biti dostupni još 15 dana."
                    cPor = cPor + vbCr + "Nakon toga će biti obrisani sa servera."
                    MsgBox(cPor)
                Else
                    dPor = "Isteklo vam je vrijeme. " & lblDatumIsteka.Text & " ."
                    dPor = dPor + vbCr + vbCr + "Obratite se Vašem Nordaza.NET distrubuteru."
                    MsgBox(dPor)
                End If
                DUGME = False
                Exit Sub
            End If
            ' Worked example: with WMaxProstor 100 and tUkVelicina 95, this test fails but 95 + 10
            ' > 100, so only a warning is shown. At 120 the full-quota message appears. The exit
            ' happens only for a non-zero TMODUL, so with TMODUL 0 execution continues.
            If WMaxProstor < tUkVelicina Then
                ePor = "Potrošili ste svoj prostor rezerviran na Cloud servisu. "
                ePor = ePor + vbCr + vbCr + "Da biste oslobodili prostor, možete obrisati neku"
                ePor = ePor + vbCr + "od firmi (modula, godina) koji Vam nisu više potrebni,"
                ePor = ePor + vbCr + "ili zatražite od proizvođača da Vam dodijeli još prostora."
                ePor = ePor + vbCr
                ePor = ePor + vbCr + "Brisanje baza podataka sa servera možete obaviti iz glavnog "
                ePor = ePor + vbCr + "programa knjigovodstvo: Kartoteka/Firme - Briši - Pojedinačno brisanje"
                MsgBox(ePor)
                DUGME = False
                If TMODUL <> 0 Then
                    DUGME = False
                    Exit Sub
                End If
            ElseIf tUkVelicina + 10 > WMaxProstor Then
                fPor = "Uskoro ćete potrošiti svoj prostor rezerviran na Cloud servisu. "
                fPor = fPor + vbCr + vbCr + "Da biste oslobodili prostor, možete obrisati neku"
                fPor = fPor + vbCr + "od firmi (modula, godina) koji Vam nisu više potrebni,"
                fPor = fPor + vbCr + "ili zatražite od proizvođača da Vam dodijeli još prostora."
                MsgBox(fPor)
            End If
            ' Non-numeric values fall back to 0 before the free space is computed, so
            ' SlobodnoProstora is a plain difference.
            If Not IsNumeric(WMaxProstor) Then WMaxProstor = 0
            If Not IsNumeric(tUkVelicina) Then tUkVelicina = 0
            SlobodnoProstora = WMaxProstor - tUkVelicina
            ' RPrefiks wins when it is non-empty. For example, SQLPrefiks "x1" with an empty
            ' RPrefiks gives "ax1_", while RPrefiks "r2" gives "ar2_".
            If RPrefiks = "" Then
                PrefiksBaza = "a" + SQLPrefiks + "_"
            Else
                PrefiksBaza = "a" + RPrefiks + "_"
            End If
            POCWS = False
            ' Copies this dialog's TtkBrojKrsnk into the shared TBrojKrsnk for the rest of the
            ' program.
            TBrojKrsnk = TtkBrojKrsnk
            'ovo je provjera u slučaju postavke
            If SQLDemoW = 2 Then
                demoSQL = "0"
                ModulJeAktivan = 0
                ' Each module code takes its own activation field, and TMODUL 0 counts as always
                ' active. A code missing from this list, such as 9, keeps 0 and is refused.
                If TMODUL = 1 Then ModulJeAktivan = TFin
                If TMODUL = 5 Then ModulJeAktivan = TRob
                If TMODUL = 6 Then ModulJeAktivan = TMlp
                If TMODUL = 3 Then ModulJeAktivan = TPla
                If TMODUL = 10 Then ModulJeAktivan = TVirm
                If TMODUL = 4 Then ModulJeAktivan = TMat
                If TMODUL = 11 Then ModulJeAktivan = TProiz
                If TMODUL = 12 Then ModulJeAktivan = THon
                If TMODUL = 13 Then ModulJeAktivan = TOsnsr
                If TMODUL = 14 Then ModulJeAktivan = TSzr
                If TMODUL = 15 Then ModulJeAktivan = TKontr
                If TMODUL = 17 Then ModulJeAktivan = TBlag
                If TMODUL = 18 Then ModulJeAktivan = TPutn
                If TMODUL = 19 Then ModulJeAktivan = TKam
                If TMODUL = 0 Then ModulJeAktivan = True
                ' True is -1 in VB, so the TMODUL 0 case passes this test. Only a field that is
                ' exactly 0 (or converts to 0) blocks.
                If ModulJeAktivan = 0 Then
                    Dim izv As Object = ""
                    ' A code without a case, such as 15 or 9, leaves izv empty, so the message
                    ' starts directly with the "not activated" text.
                    Select Case TMODUL
                        Case 1
                            izv = "Financijsko knjigovodstvo "
                        Case 5
                            izv = "Veleprodajno knjigovodstvo "
                        Case 6
                            izv = "Maloprodajno knjigovodstvo "
                        Case 3
                            izv = "Obračun plaća "
                        Case 10
                            izv = "Virmani "
                        Case 4
                            izv = "Materijalno knjigovodstvo "
                        Case 11
                            izv = "Obračun proizvodnje "
                        Case 12
                            izv = "Obračun drugih prohoda (honorari) "
                        Case 13
                            izv = "Obračun osnovnih sredstava "
                        Case 14
                            izv = "Obrtničko knjigovodstvo "
                        Case 17
                            izv = "Blagajničko knjigovodstvo "
                        Case 18
                            izv = "Putni nalozi "
                        Case 19
                            izv = "Kamate "
                    End Select
                    MsgBox(izv + "nije aktiviran modul" + vbCr + "na vašem CLOUD Serveru")
                    Exit Sub
                End If
            End If
            ' Both branches clear PREKO_WEB_SERVISA. WSERVER 1 marks the hosted database, and it
            ' later decides Authent.
            PREKO_WEB_SERVISA = False
            WSERVER = 1
        Else
            ' An expired local licence does not block. It switches on SAMOPREGLED and the dialog
            ' still closes normally.
            If lblBrojDanaSQL.Text = "0 dana" Then
                MsgBox(SamoPregledPoruka)
                SAMOPREGLED = True
            End If
            PREKO_WEB_SERVISA = False

            ' Local databases use no name prefix.
            PrefiksBaza = ""
            WSERVER = 0
        End If
        ' Taken from the text boxes on both paths, whether or not they are later saved.
        SQLLoginID = Me.txtSQLLoginID.Text
        SQLPassword = Me.txtSQLPassword.Text

        ' lokalniSQL is 0 for a direct connection and 1 otherwise.
        If rbtDirektno.Checked = True Then
            lokalniSQL = 0
        Else
            lokalniSQL = 1
        End If
        ' demoSQL is "0" only for a demo user whose customer panel is hidden. With the panel
        ' visible, the next block turns it back to "1".
        If rbtDemo.Checked = True Then
            demoSQL = "0"
        Else
            demoSQL = "1"
        End If
        If rbtDemo.Checked = True Then
            If pnlKorisnik.Visible Then
                demoSQL = "1"
            End If
        End If
        ' Hosted (WSERVER 1) gets Authent 2, local gets Authent 1.
        If WSERVER = 1 Then
            Authent = 2
        Else
            Authent = 1
        End If
        ' The login is stored only when the user asks. The password is passed through
        ' Funkcije.Kriptiraj before it is written. The settings below are written every time.
        If chkZapamti.Checked = True Then
            PromijeniStavkuSQL(PostavaSQLPath, "SQLLoginID", SQLLoginID)
            PromijeniStavkuSQL(PostavaSQLPath, "SQLPassword", Funkcije.Kriptiraj(SQLPassword))
        End If
        PromijeniStavkuSQL(PostavaSQLPath, "lokalniSQL", lokalniSQL)
        PromijeniStavkuSQL(PostavaSQLPath, "demoSQL", demoSQL)
        PromijeniStavkuSQL(PostavaSQLPath, "SQLPrefiks", SQLPrefiks)
        PromijeniStavkuSQL(PostavaSQLPath, "RPrefiks", RPrefiks)
        ' DUGME is set True just before Close so the caller can tell a confirmed exit from a
        ' cancelled one.
        POCWS = False
        DUGME = True
        Close()
    End Sub
    ''' <summary>
    ''' Picking a direct connection enables the confirm button and applies PostaviSQL with tPost 0.
    ''' </summary>
    Private Sub rbtDirektno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtDirektno.Click
        btnIzlaz.Enabled = True
        tPost = 0
        PostaviSQL()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both check and uncheck, so PostaviSQL runs with tPost 2 whenever
    ''' this option changes state.
    ''' </summary>
    Private Sub rbtInternetSQL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtInternetSQL.CheckedChanged
        tPost = 2
        PostaviSQL()
    End Sub

    ''' <summary>
    ''' Loads the web-service address, access mode and credentials from the current module's XML
    ''' settings into shared fields. It must run after TMODUL is set, because TMODUL chooses the
    ''' file.
    ''' </summary>
    Public Sub UcitajWSPostavu()
        Dim AppPath As Object = System.AppDomain.CurrentDomain.SetupInformation.ApplicationBase
        ' Modules 4 and 11 share MatIni.XML. An unlisted TMODUL leaves PostavaPath at its earlier
        ' value.
        If TMODUL = 1 Then PostavaPath = AppPath & "FinIni.XML"
        If TMODUL = 5 Then PostavaPath = AppPath & "RobIni.XML"
        If TMODUL = 6 Then PostavaPath = AppPath & "MaloprIni.XML"
        If TMODUL = 9 Then PostavaPath = AppPath & "UgostIni.XML"
        If TMODUL = 3 Then PostavaPath = AppPath & "PlaIni.XML"
        If TMODUL = 10 Then PostavaPath = AppPath & "VirmIni.XML"
        If TMODUL = 4 Or TMODUL = 11 Then PostavaPath = AppPath & "MatIni.XML"
        If TMODUL = 12 Then PostavaPath = AppPath & "HonIni.XML"
        If TMODUL = 13 Then PostavaPath = AppPath & "OsnsrIni.XML"
        If TMODUL = 14 Then PostavaPath = AppPath & "SzrIni.XML"
        If TMODUL = 15 Then PostavaPath = AppPath & "KontrIni.XML"
        If TMODUL = 17 Then PostavaPath = AppPath & "BlagIni.XML"
        If TMODUL = 18 Then PostavaPath = AppPath & "PutnIni.XML"
        If TMODUL = 19 Then PostavaPath = AppPath & "KamIni.XML"
        Dim xmlDoc As New XmlDocument
        ' With no resolver, external DTDs and entities in the file are not fetched.
        xmlDoc.XmlResolver = Nothing
        ' Load throws if the file is missing or is not well-formed XML, and nothing here catches
        ' it.
        xmlDoc.Load(PostavaPath)
        Dim base As XmlElement
        ' The settings are read only if a Postava element exists. Otherwise the user sees a
        ' message and every shared field keeps its old value.
        Dim cvor As XmlNode = xmlDoc.SelectSingleNode("//Postava")
        If Not cvor Is Nothing Then
            If TypeOf cvor Is XmlElement Then
                base = cvor
            End If

            ' Each Stavka is optional, and a missing one leaves its shared field unchanged. The
            ' XmlNode is narrowed to XmlElement implicitly.
            cvor = xmlDoc.SelectSingleNode("//Stavka[@type='IP_webservisa']")
            If Not cvor Is Nothing Then
                base = cvor
                IP_webservisa = base.InnerText
            End If

            cvor = xmlDoc.SelectSingleNode("//Stavka[@type='NacinPristupaWS']")
            If Not cvor Is Nothing Then
                base = cvor
                ' Empty text becomes 0, and Val then parses any leading number: "2" gives 2, "3x"
                ' gives 3, "abc" gives 0.
                If base.InnerText = "" Then
                    NacinPristupaWS = 0
                Else
                    NacinPristupaWS = base.InnerText
                End If
                NacinPristupaWS = Val(NacinPristupaWS)
            End If

            cvor = xmlDoc.SelectSingleNode("//Stavka[@type='CrdntKorisnIme']")
            If Not cvor Is Nothing Then
                base = cvor
                CrdntKorisnIme = base.InnerText
            End If

            cvor = xmlDoc.SelectSingleNode("//Stavka[@type='CrdntLozinka']")
            If Not cvor Is Nothing Then
                base = cvor
                CrdntLozinka = base.InnerText
            End If
        Else
            MsgBox("Postava nije pronađena")
        End If
    End Sub
    ''' <summary>
    ''' The Down arrow moves focus forward and Up moves it back, through simulated Tab and
    ''' Shift+Tab. Marking the key handled stops the box from processing it itself.
    ''' </summary>
    Private Sub txtIP_webservisa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIP_webservisa.KeyDown
        If e.KeyCode = Keys.Down Then
            e.Handled = True
            SendKeys.Send("{Tab}")
        End If
        If e.KeyCode = Keys.Up Then
            e.Handled = True
            SendKeys.Send("+{Tab}")
        End If
    End Sub

    Private Sub txtIP_webservisa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIP_webservisa.TextChanged

    End Sub


    ''' <summary>
    ''' Same arrow-key focus movement as the address box.
    ''' </summary>
    Private Sub txtCrdntLozinka_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCrdntLozinka.KeyDown
        If e.KeyCode = Keys.Down Then
            e.Handled = True
            SendKeys.Send("{Tab}")
        End If
        If e.KeyCode = Keys.Up Then
            e.Handled = True
            SendKeys.Send("+{Tab}")
        End If
    End Sub

    Private Sub txtCrdntLozinka_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCrdntLozinka.TextChanged

    End Sub


    ''' <summary>
    ''' Same arrow-key focus movement for the user-name box.
    ''' </summary>
    Private Sub txtCrdntKorisnIme_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCrdntKorisnIme.KeyDown
        If e.KeyCode = Keys.Down Then
            e.Handled = True
            SendKeys.Send("{Tab}")
        End If
        If e.KeyCode = Keys.Up Then
            e.Handled = True
            SendKeys.Send("+{Tab}")
        End If
    End Sub

    Private Sub txtCrdntKorisnIme_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCrdntKorisnIme.TextChanged

    End Sub

    Private Sub rbtDirektno_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtDirektno.CheckedChanged

    End Sub


    ''' <summary>
    ''' On the radio button, Down and Up move focus instead of changing the selection.
    ''' </summary>
    Private Sub rbtDirektno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbtDirektno.KeyDown
        If e.KeyCode = Keys.Down Then
            e.Handled = True
            SendKeys.Send("{Tab}")
        End If
        If e.KeyCode = Keys.Up Then
            e.Handled = True
            SendKeys.Send("+{Tab}")
        End If
    End Sub
End Class
End Namespace
