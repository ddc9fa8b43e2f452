Namespace Fin
''' <summary>
''' A small window that shows a message while the dialogs wait for a server.
''' </summary>
Public Class frmStatus
    Inherits System.Windows.Forms.Form

    Private ReadOnly lblPoruka As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(260, 70)
        ShowInTaskbar = False
        TopMost = True
        Text = "Nordaza"
        Controls.Add(lblPoruka)
    End Sub

    Public Overloads Sub Show(ByVal poruka As String)
        lblPoruka.Text = poruka
        MyBase.Show()
        Refresh()
    End Sub
End Class
End Namespace
