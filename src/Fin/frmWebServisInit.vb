Option Compare Text

Imports System.Data.SqlClient
Imports System.Net.Mail
Imports CrystalDecisions.Shared
Imports Ionic.Zip


Namespace Fin
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWebServisInit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every control field declared below stays Nothing until InitializeComponent assigns it, so
    ''' this call must come before any code touches them; the field initializers further down, such
    ''' as tnow, have already run by this point.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form's own cleanup run even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, where other managed
            ' objects must not be touched; the Nothing check covers a form whose container was
            ' never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtIP_webservisa As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnTestiraj As System.Windows.Forms.Button
    Friend WithEvents dsKorisnici As System.Data.DataSet
    Friend WithEvents btnOKSQL As System.Windows.Forms.Button

    ''' <summary>
    ''' A field declared without As is typed Object even when it has an initializer, because type
    ''' inference does not apply to fields; so tPost holds a boxed Integer and every use of it is
    ''' late bound.
    ''' </summary>
    Private tPost = 0
    Private DUGME = False
    Private lokalniSQL = 0
    Private IMEMDB = "Cloud"
    ''' <summary>
    ''' Both arrays have six slots, indices 0 through 5, each Nothing until filled.
    ''' </summary>
    Private StrSQLP(5), ImenaTablica(5) As String
    Private KorisniciCM As CurrencyManager
    Private KorisniciDV As DataView
    Private vrm = 0
    Private tconstr2 As Object
    Private tSMTPServer = ""
    ''' <summary>
    ''' Under Option Compare Text at the top of the file, comparing these strings with = or &lt;&gt;
    ''' ignores letter case, so two values that differ only in case count as equal.
    ''' </summary>
    Private tAccountName = ""
    Private tPassword = ""
    Private tFromMail = ""
    Private frmStatusMessage2 As Object
    Private DSucitan = False
    Private SSQLPostavaDodana = False
    ''' <summary>
    ''' Now is read once, when the form object is constructed, so tnow keeps that moment and does
    ''' not advance while the window stays open.
    ''' </summary>
    Private tnow = Now
    Private ModulJeAktivan = 0
    ''' <summary>
    ''' All sixteen of these Object fields start as a boxed Integer 0, so any arithmetic mixing them
    ''' is resolved at run time by the value each one holds.
    ''' </summary>
    Private TFin = 0, TRob = 0, TMlp = 0, TMat = 0, TProiz = 0, TPla = 0, TOsnsr = 0, TSzr = 0, TBlag = 0, _
        TPutn = 0, TKam = 0, TVirm = 0, TKontr = 0, THon = 0, TtkBrojKrsnk = 0, tUkVelicina = 0
    ''' <summary>
    ''' Unlike the counters above, dtServerDateTime and SQLPocDat have no initializer, so they stay
    ''' Nothing until assigned; converting either one to Date before then gives the default date of
    ''' 1 January of year 1.
    ''' </summary>
    Private dtServerDateTime As Object
    Private IMA_VLAST_SQL = False

End Class
End Namespace
