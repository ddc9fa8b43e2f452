Option Compare Text
Imports System.IO
Imports System.Xml
Imports Ionic.Zip
Namespace Fin
Partial Public Class frmWebServisInit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the subscriber by prefix, fills the labels and module fields, stamps the last login
    ''' and saves; returns True when found, False when not.
    ''' </summary>
    Public Function NadjiPrefiks(ByVal tprefiks) As Object
        Try
            DajVrijeme()
            Dim tRepet As Boolean = False
            ' DataView.Find searches the Sort column, so sorting on Prefiks is required, and
            ' clearing RowFilter makes every subscriber row searchable.
            KorisniciDV.Sort = "Prefiks"
            KorisniciDV.RowFilter = ""

            TFin = 0
            TRob = 0
            TMlp = 0
            TMat = 0
            TProiz = 0
            TPla = 0
            TOsnsr = 0
            TSzr = 0
            TBlag = 0
            TPutn = 0
            TKam = 0
            TVirm = 0
            TKontr = 0
            THon = 0

            Dim trrPos As Object
            trrPos = -1

            ' Find returns -1 when no row has this prefix, which sends control to the not-found
            ' message.
            trrPos = KorisniciDV.Find(tprefiks)

            If trrPos > -1 Then
                Dim tSif, tDatum As Object
                tSif = ""
                tDatum = ""
                KorisniciCM.Position = trrPos
                Dim RowV As DataRowView = KorisniciCM.Current
                Dim Row As DataRow = RowV.Row
                tSif = Row("Code")
                ' Kept as a short-date string and parsed back with DateValue further down, so only
                ' the date part survives.
                tDatum = DateValue(Row("DatumPrijave")).ToShortDateString
                SQLPrefiks = Row("Prefiks")

                ' A null RPrefiks becomes an empty string so it can be joined into the prefix
                ' label below.
                RPrefiks = Row("RPrefiks")
                If IsDBNull(RPrefiks) Then
                    RPrefiks = ""
                End If

                SQLEmail = Row("Email")
                SQLDemoW = Row("Demo")
                If IsDBNull(Row("Fin")) = False Then
                    TFin = Row("Fin")
                End If
                If IsDBNull(Row("Rob")) = False Then
                    TRob = Row("Rob")
                End If
                If IsDBNull(Row("Mlp")) = False Then
                    TMlp = Row("Mlp")
                End If
                If IsDBNull(Row("Mat")) = False Then
                    TMat = Row("Mat")
                End If
                If IsDBNull(Row("Proiz")) = False Then
                    TProiz = Row("Proiz")
                End If
                If IsDBNull(Row("Pla")) = False Then
                    TPla = Row("Pla")
                End If
                If IsDBNull(Row("Osnsr")) = False Then
                    TOsnsr = Row("Osnsr")
                End If
                If IsDBNull(Row("Szr")) = False Then
                    TSzr = Row("Szr")
                End If

                If IsDBNull(Row("Blag")) = False Then
                    TBlag = Row("Blag")
                End If
                If IsDBNull(Row("Putn")) = False Then
                    TPutn = Row("Putn")
                End If
                If IsDBNull(Row("Kam")) = False Then
                    TKam = Row("Kam")
                End If
                If IsDBNull(Row("Virm")) = False Then
                    TVirm = Row("Virm")
                End If
                If IsDBNull(Row("Kontr")) = False Then
                    TKontr = Row("Kontr")
                End If
                If IsDBNull(Row("Hon")) = False Then
                    THon = Row("Hon")
                End If

                If IsDBNull(Row("BrojKrsnk")) = False Then
                    TtkBrojKrsnk = Row("BrojKrsnk")
                End If

                If IsDBNull(Row("MaxBrFirmi")) = False Then
                    WMaxBrFirmi = Row("MaxBrFirmi")
                End If

                If IsDBNull(Row("MaxProstor")) = False Then
                    WMaxProstor = Row("MaxProstor")
                End If

                If IsDBNull(Row("Firma")) = False Then
                    TImeKrsnk = Row("Firma")
                End If


                Dim tDatumP, tDatumD, tziv, tDatdif, tBrojD2, tDatumD2, tDatumZ2
                Dim tBrojDana2, SQLZadnjaUplata
                tDatumP = DateValue(tDatum)
                tDatumD = DateValue(Row("DatumIsteka"))
                lblDatumIsteka.Text = tDatumD.ToShortDateString
                tziv = DateValue(dtServerDateTime)
                ' Counts whole calendar days from today to expiry, with past dates clamped to 0;
                ' for example, today the 10th and expiry the 13th give 3, shown in red because it
                ' is 5 or less, while expiry on the 8th gives -2, shown as 0.
                tDatdif = DateDiff("d", tziv, tDatumD)
                If tDatdif < 0 Then tDatdif = 0
                lblBrojDana.Text = tDatdif.ToString & " dana"
                If tDatdif <= 5 Then
                    lblBrojDana.ForeColor = Color.Red
                End If
                ' Both columns must be non-null before the payment-based expiry is worked out; if
                ' either is missing, the second set of labels keeps its earlier state.
                If IsDBNull(Row("DatumZadnjeUplate")) = False And IsDBNull(Row("BrojDana")) = False Then
                    SQLZadnjaUplata = Row("DatumZadnjeUplate")
                    tBrojDana2 = Row("BrojDana")
                    tDatumD2 = DateValue(SQLZadnjaUplata)
                    ' Second expiry date is the last payment date plus BrojDana; for example, a
                    ' payment on the 1st with 30 days gives the 31st. The label is filled but then
                    ' hidden.
                    tDatumZ2 = tDatumD2.AddDays(tBrojDana2)
                    lblDatumIsteka2.Text = tDatumZ2.ToShortDateString
                    lblDatumIsteka2.Visible = False
                    tBrojD2 = DateValue(SQLPocDat)
                    Dim tBrojDanaX As Object
                    ' Days from SQLPocDat to DatumIsteka, clamped at 0. This count and Label7 are
                    ' shown only while the subscription still has days left (tDatdif > 0) and this
                    ' count is 0.
                    tBrojDanaX = DateDiff("d", tBrojD2, tDatumD)
                    If tBrojDanaX < 0 Then tBrojDanaX = 0
                    lblBrojDana2.Text = tBrojDanaX.ToString & " dana"
                    If tDatdif > 0 Then
                        If tBrojDanaX = 0 Then
                            lblBrojDana2.Visible = True
                            Label7.Visible = True
                        End If
                    End If
                End If

                lblEmail.Text = SQLEmail
                lblDemoPrefiks.Text = SQLPrefiks + "  " + RPrefiks
                tUkVelicina = UkVelicina()
                lblProstor.Text = tUkVelicina.ToString & " MB"
                lblMaxProstor.Text = WMaxProstor.ToString & " MB"
                ' The labels above already show the raw values; here non-numeric ones become 0 so
                ' the subtraction works. For example, 500 allowed and 120 used leave 380 free.
                If IsNumeric(WMaxProstor) = False Then WMaxProstor = 0
                If IsNumeric(tUkVelicina) = False Then tUkVelicina = 0
                SlobodnoProstora = WMaxProstor - tUkVelicina
                ' Demo 1 selects the demo option; Demo 2 marks a full licence, shows pnlKorisnik
                ' and enables Button1; any other value changes none of these.
                If SQLDemoW = 1 Then rbtDemo.Checked = True
                If SQLDemoW = 2 Then
                    pnlKorisnik.Visible = True
                    rbtKorisnik.Checked = True
                    Button1.Enabled = True
                End If
                tRepet = True
            Else
                Dim tm As Object = "Prefiks " + tprefiks + " nije pronađen u našoj bazi."
                MsgBox(tm)
                tRepet = False
            End If
            ' Moves back to the found row, writes today's server date as the last-login date,
            ' commits the edit with EndEdit, and then saves through SpremiDataSet.
            If tRepet = True Then
                KorisniciCM.Position = trrPos
                Dim tDatum As Object = DateValue(dtServerDateTime)
                Dim RowV As DataRowView = KorisniciCM.Current
                Dim Row As DataRow = RowV.Row
                Row.Item("DatumZadnjegUlaska") = tDatum
                Row.EndEdit()
                SpremiDataSet()
            End If
            ' On an exception this line is skipped, so the Object result stays Nothing rather than
            ' True or False.
            NadjiPrefiks = tRepet
        Catch ex As Exception
            ' The exception text is shown first, then a general hint to check the server name,
            ' user name and password.
            MessageBox.Show(ex.Message)
            MsgBox("Neuspješna potvrda prefiksa." & Chr(13) + "Provjerite da li ste ispravno upisali ime servera" & Chr(13) + "korisničko ime i lozinku.")
        End Try
    End Function

    ''' <summary>
    ''' Picks the module's settings file name from TMODUL and checks whether it exists in the
    ''' application's base folder; codes 4 and 11 share MatIni.XML.
    ''' </summary>
    Function PostojiLiPostava() As Boolean
        Dim tPo As Object = ""
        Dim tPuta As Object = System.AppDomain.CurrentDomain.SetupInformation.ApplicationBase
        ' Any TMODUL value that matches no branch leaves tPo at its initial value, so no module
        ' file is checked.
        If TMODUL = 0 Then
            tPo = tPuta & "KnjigIni.XML"
        End If
        If TMODUL = 1 Then
            tPo = tPuta & "FinIni.XML"
        End If
        If TMODUL = 5 Then
            tPo = tPuta & "RobIni.XML"
        End If
        If TMODUL = 6 Then
            tPo = tPuta & "MaloprIni.XML"
        End If
        If TMODUL = 9 Then
            tPo = tPuta & "UgostIni.XML"
        End If
        If TMODUL = 3 Then
            tPo = tPuta & "PlaIni.XML"
        End If
        If TMODUL = 10 Then
            tPo = tPuta & "VirmIni.XML"
        End If
        If TMODUL = 4 Or TMODUL = 11 Then
            tPo = tPuta & "MatIni.XML"
        End If
        If TMODUL = 12 Then
            tPo = tPuta & "HonIni.XML"
        End If
        If TMODUL = 13 Then
            tPo = tPuta & "OsnsrIni.XML"
        End If
        If TMODUL = 14 Then
            tPo = tPuta & "SzrIni.XML"
        End If
        If TMODUL = 15 Then
            tPo = tPuta & "KontrIni.XML"
        End If
        If TMODUL = 17 Then
            tPo = tPuta & "BlagIni.XML"
        End If
        If TMODUL = 18 Then
            tPo = tPuta & "PutnIni.XML"
        End If
        If TMODUL = 19 Then
            tPo = tPuta & "KamIni.XML"
        End If
        PostojiLiPostava = File.Exists(tPo)
    End Function
End Class
End Namespace
