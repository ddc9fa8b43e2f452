Namespace Fin
''' <summary>
''' The main window of the larger program; these dialogs only keep a reference to it.
''' </summary>
Public Class frmGlavna
    Inherits System.Windows.Forms.Form
End Class
End Namespace
