Namespace Fin
Module Program
    ''' <summary>
    ''' Asks for the activation when the stored code does not fit this computer, then shows SQL
    ''' Server Init.
    ''' </summary>
    <STAThread()>
    Sub Main()
        Application.EnableVisualStyles()
        AKTIVIRANO = (ProcitajInterakt() = izraccode(izracunajInterakt()))
        If Not AKTIVIRANO Then
            Using frm As New frmAktiviranje
                frm.ShowDialog()
            End Using
        End If
        Application.Run(New frmWebServisInit)
    End Sub
End Module
End Namespace
