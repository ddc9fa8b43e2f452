Imports System.Reflection

''' <summary>
''' Answers the message boxes that a dialog shows while a test runs, and keeps their texts.
''' </summary>
Friend Class Poruke
    Implements IDisposable

    Public ReadOnly Tekstovi As New List(Of String)
    Public Odgovor As DialogResult = DialogResult.OK
    Private ReadOnly sat As New Timer With {.Interval = 50}

    Public Sub New()
        AddHandler sat.Tick, AddressOf Odgovori
        sat.Start()
    End Sub

    Private Sub Odgovori(ByVal sender As Object, ByVal e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
            Tekstovi.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
            f.DialogResult = Odgovor
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        sat.Dispose()
    End Sub
End Class

Friend Module Forme
    ''' <summary>
    ''' Calls a form's handler, private as the designer leaves it, as its event would.
    ''' </summary>
    Public Sub Klikni(ByVal forma As Form, ByVal handler As String)
        forma.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(forma, {forma, EventArgs.Empty})
    End Sub
End Module
