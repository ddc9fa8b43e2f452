Option Compare Text
Imports Microsoft.Win32

Namespace Fin
''' <summary>
''' Shows this computer's number, computed by Funkcije.izracunajInterakt, and compares the code
''' typed into TextBox1 with Funkcije.izraccode of that number. On a match it writes the encrypted
''' code to the registry, reads it back and checks it before setting the shared AKTIVIRANO flag.
''' Paints lays out the panels from the current form height, so it is called again whenever the
''' height changes. "Izlaz", and the header close button while AKTIVIRANO is False, end the whole
''' program; "Nastavi" only closes this form.
''' </summary>
Public Class frmAktiviranje

    Private Sub frmAktiviranje_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim kod = Funkcije.izracunajInterakt()
            txtAktCode.Text = kod
            txtAktCode.BorderStyle = BorderStyle.None
            Me.Height = 410
            SrediDugmadImages(Me)
            ' MakeTransparent with no argument makes the colour of the image's bottom-left pixel
            ' transparent on the button's bitmap.
            Dim bmp As Drawing.Bitmap = button1.Image
            bmp.MakeTransparent()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub frmAktiviranje_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Paints()
    End Sub


    Private Sub hclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hclose.Click
        ' End stops the whole program at once, so an unactivated user cannot dismiss just this
        ' window with the close button.
        If AKTIVIRANO = False Then End
        Me.Close()
    End Sub
    Private Sub pnlPanel0_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlPanel0.Paint

    End Sub

    Private Sub txtAktCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAktCode.KeyDown
    End Sub

    Private Sub txtAktCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAktCode.KeyPress
        ' Marking every key press as handled stops typed characters from reaching the box, so the
        ' shown computer number cannot be edited by typing.
        e.Handled = True
    End Sub

    Private Sub txtAktCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAktCode.TextChanged

    End Sub

    Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label12.Click

    End Sub

    ''' <summary>
    ''' Also runs on Enter, because button1 is the form's AcceptButton; AKTIVIRANO is left
    ''' unchanged, so the program continues unactivated.
    ''' </summary>
    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Also runs on Escape, because button2 is the form's CancelButton.
    ''' </summary>
    Private Sub button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button2.Click
        End
    End Sub

    Private Sub btnAktiviraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAktiviraj.Click
        ' AKTIVIR/ KEY = HKEY_LOCAL_MACHINE\Software\Nordaza!Interakt
        Try
            Dim txBox = TextBox1.Text
            If (txBox = "") Then
                MsgBox(prc("Niste upisali kod."))
                Exit Sub
            End If

            Dim code = Funkcije.izraccode(txtAktCode.Text)
            ' Under Option Compare Text this comparison ignores letter case, so "ab12" matches
            ' "AB12".
            If (txBox <> code) Then
                MsgBox("Pogrešan kod.")
                TextBox1.Focus()
                Exit Sub
            End If

            Dim keyName As String = "Interakt"
            Dim aktKode = (Funkcije.Kriptiraj(code))
            Dim sKey1 = "HKEY_LOCAL_MACHINE\SOFTWARE"
            Dim sKey2 = "Nordaza"
            Dim sKey = (sKey1 + "\" + sKey2)
            ' SetValue creates the key if it is missing; writing under HKEY_LOCAL_MACHINE can
            ' throw without administrator rights, and that exception ends in the message box
            ' below.
            Registry.SetValue(sKey, keyName, (aktKode))

            Dim sKeyB1 = "HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node"
            Dim sKeyB2 = "Nordaza"
            Dim sKeyB = (sKeyB1 + "\" + sKeyB2)
            Dim newKeyName = "Interakt"
            Dim newKeyValue = "aaa"
            Registry.SetValue(sKeyB, keyName, aktKode)

            ' Re-reads the stored value and recomputes the expected code from the computer number,
            ' so success is reported only if the write and read round trip gives the right value.
            Dim newKey = Funkcije.ProcitajInterakt()
            Dim kod = Funkcije.izracunajInterakt()
            Dim provjera = Funkcije.izraccode(kod)

            If (newKey = provjera) Then
                MsgBox("Nordaza aktiviran")
                AKTIVIRANO = True
                Label9.Text = "Nordaza je na ovom kompjuteru aktiviran"
                Label10.Text = "Licenca i podaci kojima pristupate su sigurni."
                Label12.Text = "Ovaj prozor vam se više neće pojavljivati."
                button2.Visible = False
                Label17.Visible = False
                ' Paints is needed again because the panel height follows Me.Height.
                Me.Height = 310
                Paints()
            Else
                MsgBox("Nordaza nije aktiviran")
                AKTIVIRANO = False
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' With Me.Height 410 the content panel becomes 380 high, and with 310 it becomes 280; the
    ''' close button always sits 31 pixels left of the right edge.
    ''' </summary>
    Public Sub Paints()
        pnlPanel0.Top = 30
        pnlPanel0.Left = 0
        pnlPanel0.Width = Me.Width
        pnlPanel0.Height = Me.Height - 30
        pnlHeader.Top = 0
        pnlHeader.Left = 0
        pnlHeader.Width = Me.Width
        pnlHeader.Height = 31
        hclose.Top = 3
        hclose.Left = Me.Width - 31
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub
End Class
End Namespace
