' Builds a help window entirely in code: a read-only, vertically scrolling text box of cloud
' instructions fills the form above a Close button.
Namespace Fin
''' <summary>
''' Help on the cloud service, opened from the Pomoć buttons of SQL Server Init.
''' </summary>
Public Class frmCloudHelp
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Text = "Pomoć - Nordaza CLOUD"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(420, 260)
        Dim txtPomoc As New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Vertical}
        txtPomoc.Text = "CLOUD (Nordaza.NET SQL Server na internetu)" & vbCrLf & vbCrLf &
            "DEMO: kliknite 'Aktiviraj Nordaza CLOUD DEMO', upišite svoj e-mail i kliknite 'Traži šifru'. " &
            "Šifru koju ste dobili na e-mail upišite i kliknite 'Potvrdi'." & vbCrLf & vbCrLf &
            "Registrirani CLOUD korisnik: upišite korisničko ime i lozinku i kliknite 'Testiraj Nordaza SQL Server'." & vbCrLf & vbCrLf &
            "Prebaci baze podataka na Cloud: učitajte lokalne baze podataka, označite ih i prebacite na svoj prostor na CLOUD-u." & vbCrLf & vbCrLf &
            "Vlastiti SQL Server: podaci ostaju na Vašem SQL Serveru."
        ' DialogResult OK closes the form on click when it is shown with ShowDialog, and
        ' AcceptButton makes Enter do the same.
        Dim btnZatvori As New Button With {.Text = "&Zatvori", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
        ' The filling text box is added before the bottom-docked button because docking lays out
        ' the last-added control first, so the button keeps its strip and the text fills the rest.
        Controls.Add(txtPomoc)
        Controls.Add(btnZatvori)
        AcceptButton = btnZatvori
    End Sub
End Class
End Namespace
