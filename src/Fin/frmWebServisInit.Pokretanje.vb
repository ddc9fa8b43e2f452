Option Compare Text
Option Strict Off
Option Explicit On

Imports DataAccessLayer.DataAccess
Imports System.IO.StringWriter
Imports System.Xml
Imports System.Security
Imports System.IO
Imports Microsoft.Win32

Namespace Fin
Partial Public Class frmWebServisInit
    Inherits System.Windows.Forms.Form

    Private WithEvents DAcc As DataAccessLayer.DataAccess
    Dim SQLPocDat As Object


    Private Sub frmWebServisInit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Unless DUGME holds True, closing the form stops the whole process with End rather than
        ' returning to a caller.
        POCWS = False
        If DUGME = False Then
            End
        Else
        End If
    End Sub

    Private Sub frmWebServisInit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Dim result As Boolean
            ' Escape asks for confirmation first and ends the application only on Yes.
            result = MsgBox("Do you want to exit?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
            If result = True Then
                End
            End If
        End If
        If e.KeyCode = Keys.F3 AndAlso e.Modifiers = Keys.Alt Then
            ' Alt+F3 calls the OK handler directly, passing the key event arguments as its
            ' EventArgs.
            btnOKSQL_Click(sender, e)
        End If

    End Sub
    Private Sub frmWebServisInit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub


    Private Sub frmWebServisInit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Shared settings are reset to defaults first, so anything not overwritten later keeps
            ' these values.
            SQLDemoW = 1
            NacinPristupaWS = 0
            IP_webservisa = "(local)"
            CrdntKorisnIme = ""
            CrdntLozinka = ""

            lblBrojDana.Text = CStr(0)
            lblDate.Text = ""

            WMaxBrFirmi = 0
            WMaxProstor = 0
            lblMaxProstor.Text = ""

            tnow = tnow.adddays(-500)
            Dim folder As Object
            folder = ""
            Dim sapp As Object = System.AppDomain.CurrentDomain.SetupInformation.ApplicationBase
            If TMODUL = 0 Then
                folder = sapp
            Else
                ' GetParent drops a trailing separator before taking the parent. An application
                ' base that ends in one therefore moves up only one folder, so Knjig sits beside
                ' the application folder.
                Dim path As String = System.AppDomain.CurrentDomain.SetupInformation.ApplicationBase
                Dim sDire2 As String
                sDire2 = System.IO.Directory.GetParent(path).FullName
                sDire2 = System.IO.Directory.GetParent(sDire2).FullName

                folder = sDire2 & "\Knjig"
            End If

            PostavaSQLPath = folder & "\CloudIni.XML"


            ' The settings file must be created before it is read, so these two calls must stay in
            ' this order.
            KreirajSQLPostavu()
            UcitajSQLPostavu()

            ' Settings that were just added, and that PostojiLiPostava confirms, force direct
            ' access.
            If SSQLPostavaDodana = True Then
                If PostojiLiPostava() = True Then
                    lokalniSQL = "0"
                End If
            End If

            pnlDemo.Visible = False
            txtSQLLoginID.Text = SQLLoginID
            txtSQLPassword.Text = SQLPassword
            txtEmail.Text = SQLEmail

            If lokalniSQL = "0" Then
                rbtDirektno.Checked = True
                tPost = 0
            Else
                rbtInternetSQL.Checked = True
                tPost = 1

                ' Only the internet path loads the data set and goes on to work out demo or
                ' registered mode.
                UcitajDS()

                ' demoSQL "0" selects demo mode.
                If demoSQL = "0" Then

                    rbtDemo.Checked = True

                    pnlKorisnik.Visible = False
                    ' With no prefix, only pnlDemo2 is shown, and the jump skips the prefix lookup
                    ' but still lines up the panels.
                    If SQLPrefiks = "" Then
                        pnlDemo2.Visible = True
                        pnlDemo.Visible = False
                        pnlDemo4.Visible = False
                        GoTo PoravnajPanele
                    End If

                    Dim fpre = NadjiPrefiks(SQLPrefiks)

                    If fpre = True Then
                        ' SQLDemoW of 1 shows the demo panel; any other value shows the registered
                        ' user panel.
                        If Val(SQLDemoW) = 1 Then

                            pnlDemo.Visible = True
                            lblDemo.Text = "DEMO"

                        Else

                            pnlKorisnik.Visible = True
                            lblDemo.Text = "Registrirani korisnik"

                        End If
                        pnlDemo2.Visible = False
                        pnlDemo4.Visible = False


                        lblDemoPrefiks.Text = SQLPrefiks + "  " + RPrefiks

                        lblProstor.Text = tUkVelicina.ToString & " MB"
                        lblMaxProstor.Text = WMaxProstor.ToString & " MB"
                        Me.Button1.Enabled = True
                    Else
                        ' When the prefix is not found, Load ends here. Everything below is
                        ' skipped: the trial days, the final PostaviSQL, centering and
                        ' translation.
                        PostaviSQL()
                        Exit Sub
                    End If

PoravnajPanele:
                    ' The panels are stacked at pnlKorisnik's position, with pnlDemo 50 pixels
                    ' above it, so whichever one is visible shows in the same place.
                    pnlDemo.Top = pnlKorisnik.Top - 50
                    pnlDemo2.Top = pnlKorisnik.Top
                    pnlDemo4.Top = pnlKorisnik.Top

                Else

                    rbtKorisnik.Checked = True
                    Me.Button1.Enabled = True

                    pnlDemo.Top = pnlKorisnik.Top - 50

                    lblDemo.Text = "Registrirani korisnik"

                    If NadjiPrefiks(SQLPrefiks) = True Then

                        If pnlKorisnik.Visible = True Then
                            rbtKorisnik.Checked = True
                        End If

                    End If

                End If
            End If

            ProcitajInterxp()

            ' When TBrojKrsnk is 0, btnPrebaci2 is hidden.
            If TBrojKrsnk = 0 Then
                IMA_VLAST_SQL = False
                Me.btnPrebaci2.Visible = False
            Else
                IMA_VLAST_SQL = True
            End If

            txtIP_webservisa.Text = IP_webservisa
            txtCrdntKorisnIme.Text = CrdntKorisnIme
            txtCrdntLozinka.Text = CrdntLozinka

            DajVrijeme()

            ' DateValue drops the time, so whole calendar days are counted. The trial lasts 30
            ' days from SQLPocDat.
            Dim Dongodine As Object = DateValue(SQLPocDat)
            Dim gg As Object = Dongodine.AddDays(30)

            Dim Dattt As Object = DateValue(dtServerDateTime)
            ' Days left are the 30-day deadline minus the server date. A start 27 days back gives
            ' 3 days, shown in red. A start 35 days back gives -5, which is clamped to 0.
            Dim brojDana As Object = DateDiff("d", Dattt, gg)
            If brojDana < 0 Then brojDana = 0
            lblBrojDanaSQL.Text = brojDana.ToString & " dana"
            If brojDana <= 5 Then
                lblBrojDanaSQL.ForeColor = Color.Red
            End If
            lblPocDat.Text = Format(DateValue(SQLPocDat), "dd.MM.yyyy")

            ' The access mode is reset to 0 right before PostaviSQL applies the settings.
            NacinPristupaWS = 0

            PostaviSQL()

            ' The form is centred horizontally and placed at a quarter of the height. A 1000-pixel
            ' working area and a 400-pixel form give a top of 150.
            Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
            Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 4
            SrediDugmadImages(Me)
            Prevedi(Me, 0, JEZIK)
        Catch ex As Exception
            ' Any failure shows only its message, and the form stays open with whatever was set
            ' before the error.
            MessageBox.Show(ex.Message)
        End Try


    End Sub

End Class
End Namespace
