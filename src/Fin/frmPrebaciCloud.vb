' Lists the databases on the local SQL Server in a checkbox grid and moves the chosen ones to a
' remote SQL Server. Each one is backed up to a local folder, uploaded over FTP, restored remotely
' under a prefixed name, and then the uploaded file is deleted. Button1_Click fills the grid,
' storing each row's size from VelicinaLokBaze and an "X" when BazaPostojiNaCloudu finds the
' prefixed copy. The mark handlers keep UkOznaceno, which the transfer buttons compare with
' SlobodnoProstora. The chain PrebaciBazuNaCloud, PrebaciBazuBck, PrekopirajFajlNaServer,
' RestaurirajNaCloud passes results through the fields GImefajla, GFtpPunoImeFajla and PREBACENA,
' so its steps must run in that order. Option Compare Text makes the = and <> string comparisons
' here ignore case, including the prefix tests that decode database names.
Option Compare Text

Imports System
Imports System.Data
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System.IO.Path
Imports System.Windows.Forms
Imports System.Drawing
Imports C1.Win.C1TrueDBGrid
Imports System.Net
Imports System.Text

Namespace Fin
Public Class frmPrebaciCloud
    ''' <summary>
    ''' TBazeDV is the grid's view of the local database list built in Button1_Click. TBazeCM tracks
    ''' its current row, which the row-level handlers and btnPrebaciRed_Click read.
    ''' </summary>
    Private TBazeDV As DataView
    Private TBazeCM As CurrencyManager
    ''' <summary>
    ''' FirmeDV wraps the Firme table loaded in Load and is sorted by Rbr, so Find in RowColChange
    ''' matches against that column.
    ''' </summary>
    Private FirmeDV As DataView
    Private FirmeCM As CurrencyManager
    Public glForm As frmGlavna
    ''' <summary>
    ''' Only index 1 of these arrays is filled. They are passed with a count of 1 to
    ''' DAcc.XMLDataSetLok.
    ''' </summary>
    Private StrSQLP(1) As String
    Private ImenaTablica(1) As String
    ''' <summary>
    ''' Load builds TConnStr2 for the firm-list database, using a Windows login when Authent is 1
    ''' and the shared SQL login otherwise.
    ''' </summary>
    Private TConn2, TConnStr2
    ''' <summary>
    ''' Web service proxy through which BrisiBazuCloud sends its DROP DATABASE batch to the remote
    ''' server.
    ''' </summary>
    Dim ws As New Fin.AdcServis.AdcService
    ''' <summary>
    ''' Running total in MB of the rows whose Oznaka is "1". btnPrebaci_Click compares it with
    ''' SlobodnoProstora before a bulk transfer.
    ''' </summary>
    Dim UkOznaceno = 0
    ''' <summary>
    ''' Sum in MB of all listed databases, shown in lblUk.
    ''' </summary>
    Dim uk = 0
    Dim frmStatusMessage2
    Dim ListaBaza() As Object
    ''' <summary>
    ''' Local folder for backup files. Each transfer button deletes and recreates it, so files from
    ''' an earlier run are gone before a new backup is written.
    ''' </summary>
    Dim PrebDir As String
    Private WithEvents DAcc As DataAccessLayer.DataAccess
    Dim StrSQLT(100) As String
    Dim ImenaTablicaT(100) As String
    Dim UkBr = 0
    ''' <summary>
    ''' Name of the last uploaded backup file: the prefix, the database name and ".bck".
    ''' PrebaciBazuBck sets it and PrebaciBazuNaCloud reads it to build the restore path.
    ''' </summary>
    Dim GImefajla = ""
    ''' <summary>
    ''' Full FTP path of the last upload. PrekopirajFajlNaServer sets it so RestaurirajNaCloud can
    ''' delete that file after the restore.
    ''' </summary>
    Dim GFtpPunoImeFajla = ""
    ''' <summary>
    ''' Velicina text of the current grid row, such as "100 MB", set by RowColChange.
    ''' btnPrebaciRed_Click strips the unit from it to get a number.
    ''' </summary>
    Dim TekVelicina = 0
    ''' <summary>
    ''' Database being transferred by the buttons. Several methods take a parameter of the same
    ''' name, which hides this field inside them.
    ''' </summary>
    Dim TImeBaze = ""
    ''' <summary>
    ''' Outcome of the last transfer. PrebaciBazuNaCloud clears it and only RestaurirajBazu sets it
    ''' True, after a successful RESTORE.
    ''' </summary>
    Dim PREBACENA = False

    Private Sub frmPrebaciCloud_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Remote database names get the prefix "a" + cloud prefix + "_". SQLPrefiks is used
            ' only while RPrefiks is empty, and the same rule is applied again before each
            ' single-row transfer.
            If RPrefiks = "" Then
                PrefiksBaza = "a" & SQLPrefiks & "_"
            Else
                PrefiksBaza = "a" & RPrefiks & "_"
            End If

            PrebDir = "c:\NordazaTekBaza"

            DAcc = New DataAccessLayer.DataAccess

            Dim nkNaziv

            ' The firm list is read from KnjigZ, or from EXT_KnjigZ when TImeKrsnk is "Extol".
            If TImeKrsnk <> "Extol" Then
                nkNaziv = "KnjigZ"
            Else
                nkNaziv = "EXT_KnjigZ"
            End If
            Dim Servername As String = "(local)"
            Dim SQLKonekcString
            ' The Firme table is always read with Windows authentication, while TConnStr2 below
            ' follows the Authent setting.
            SQLKonekcString = "Server=" & Servername & "; DataBase=" & nkNaziv & ";Integrated Security=SSPI"
            If Authent = 1 Then
                TConnStr2 = "Server=" & Servername & "; DataBase=" & nkNaziv & ";Integrated Security=SSPI"
            Else
                TConnStr2 = "Server=" & Servername & "; DataBase=" & nkNaziv & ";User Id=" & LoginID & ";" & "Password=" & Password & ";"
            End If

            StrSQLP(1) = "SELECT * FROM Firme"
            ImenaTablica(1) = "Firme"
            ' Merge adds the Firme table to dsFirme. RowColChange then looks up firm names in it
            ' through FirmeDV.
            dsFirme.Merge(DAcc.XMLDataSetLok(1, StrSQLP, ImenaTablica, nkNaziv, SQLKonekcString))
            FirmeDV = New DataView()
            With FirmeDV
                .Table = dsFirme.Tables("Firme")
                .AllowDelete = True
                .AllowEdit = True
                .AllowNew = True
                .Sort = "Rbr"
            End With
            FirmeCM = DirectCast(Me.BindingContext(FirmeDV), CurrencyManager)

            ' The form is centred horizontally and kept 87 pixels tall, showing only the top
            ' controls until Button1_Click loads the list and enlarges it to 515.
            Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
            Me.Top = 100

            Me.Height = 87
            lblProgres.Text = ""
            lblStatus.Text = ""
            lblOznUk.Text = UkOznaceno.ToString & " MB"
            Dim btm1 As Bitmap
            btm1 = cmdOznSve.Image
            btm1.MakeTransparent()
            btm1 = cmdBrisiOzn.Image
            btm1.MakeTransparent()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dtFirme As DataTable

        Dim SQLSvi As String
        Dim Connection_Svi As SqlConnection
        Dim TvorniReader As SqlDataReader

        Dim Servername As String = "(local)"
        ' Connects to the local server without naming a database so master.dbo.sysdatabases can be
        ' read. The string is kept in the shared TConnStr.
        TConnStr = "Server=" & Servername & "; Integrated Security=SSPI"
        SQLSvi = "SELECT [name] FROM master.dbo.sysdatabases"

        Connection_Svi = New SqlConnection(CStr(TConnStr))

        Connection_Svi.Open()
        Dim SQLCmd As New SqlCommand(SQLSvi, Connection_Svi)
        TvorniReader = SQLCmd.ExecuteReader()

        ' The first pass only counts the databases that will be listed, so the progress label can
        ' show "k/total". The names are read again on a second connection below.
        Dim BrojBaza = 0
        Do While TvorniReader.Read()
            Dim TImeBaze = TvorniReader.GetString(0)
            ' System databases and AdInit, AdInitZ and AdPomoc are skipped in both passes, so the
            ' count and the listed rows agree.
            If TImeBaze = "AdInit" Or TImeBaze = "AdInitZ" Or TImeBaze = "AdPomoc" Or TImeBaze = "model" Or TImeBaze = "msdb" Or TImeBaze = "master" Or TImeBaze = "tempdb" Then
            Else
                BrojBaza = BrojBaza + 1
            End If
        Loop
        Connection_Svi.Close()

        Dim Connection As SqlConnection
        Connection = New SqlConnection(CStr(TConnStr))

        Connection.Open()
        Dim SQLCmdReader As New SqlCommand(SQLSvi, Connection)
        Dim TReader As SqlDataReader

        TReader = SQLCmdReader.ExecuteReader()

        dtFirme = New DataTable()
        dtFirme.TableName = "Table1"
        ' Every column except Red_br holds text. Oznaka holds "0" or "1", Prebacena holds "X" or
        ' is empty, and Velicina holds values such as "100 MB".
        dtFirme.Columns.Add("Red_br", GetType(Int32))
        dtFirme.Columns.Add("ImeBaze", GetType(String))
        dtFirme.Columns.Add("Firma", GetType(String))
        dtFirme.Columns.Add("Modul", GetType(String))
        dtFirme.Columns.Add("Godina", GetType(String))
        dtFirme.Columns.Add("Velicina", GetType(String))
        dtFirme.Columns.Add("Prebacena", GetType(String))
        dtFirme.Columns.Add("Oznaka", GetType(String))

        TBazeDV = New DataView()
        With TBazeDV
            .Table = dtFirme
            .AllowDelete = True
            .AllowEdit = True
            .AllowNew = True
            .Sort = "Red_br"
        End With
        TBazeCM = DirectCast(Me.BindingContext(TBazeDV), CurrencyManager)
        C1TrueDBGrid2.SetDataBinding(TBazeDV, "", True)
        Dim vv As ValueItems

        ' postavke za stupac Oznaka
        vv = C1TrueDBGrid2.Columns("Oznaka").ValueItems
        ' The Oznaka column is shown as a checkbox that maps "0" and "1" to unchecked and checked
        ' and flips on each click, which raises the Change handler.
        vv.Translate = True
        vv.CycleOnClick = True
        vv.Presentation = PresentationEnum.CheckBox

        vv.Values.Clear()
        vv.Values.Add(New ValueItem("0", False))
        vv.Values.Add(New ValueItem("1", True))

        uk = 0
        '-----------------------------
        Dim k = 1

        Dim slPREKO_WEB_SERVISA
        Dim slIP_webservisa

        ' The shared web-service settings are saved and switched while rows are checked against
        ' the remote server, then put back after the loop.
        slPREKO_WEB_SERVISA = PREKO_WEB_SERVISA
        PREKO_WEB_SERVISA = False
        slIP_webservisa = IP_webservisa
        IP_webservisa = Funkcije.DeKriptiraj("xyz2xo{mtxz" & ChrW(131) & "r€=s€" & ChrW(127))
        k = 1
        Do While TReader.Read()
            Dim ImeBaze = TReader.GetString(0)
            ' The size is queried for every name, including skipped ones, but only listed rows add
            ' to uk.
            Dim Velicina = VelicinaLokBaze(ImeBaze)
            Dim ImeBazeCl
            Dim PostojiNaCloudu
            Dim VelicinaMB
            VelicinaMB = Velicina.ToString & " MB"
            ImeBazeCl = PrefiksBaza & ImeBaze
            PostojiNaCloudu = ""
            ' BazaPostojiNaCloudu looks for the prefixed name on the remote server. It also sets
            ' ImeServera, LoginID and Password, which the transfer buttons use later.
            If BazaPostojiNaCloudu(ImeBazeCl) = False Then
                PostojiNaCloudu = ""
            Else
                PostojiNaCloudu = "X"
            End If
            If ImeBaze = "AdInit" Or ImeBaze = "AdInitZ" Or ImeBaze = "AdPomoc" Or ImeBaze = "model" Or ImeBaze = "msdb" Or ImeBaze = "master" Or ImeBaze = "tempdb" Then
            Else
                uk = uk + Velicina
                ' k grows only for listed rows, so Red_br runs 1 to BrojBaza without gaps. New
                ' rows start unmarked with Oznaka "0".
                dtFirme.Rows.Add(k, ImeBaze, "", "", "", VelicinaMB, PostojiNaCloudu.ToString, "0")
                lblProgres.Text = k.ToString & "/" & BrojBaza.ToString
                lblProgres.Refresh()
                k = k + 1
            End If
        Loop

        Connection.Close()

        PREKO_WEB_SERVISA = slPREKO_WEB_SERVISA
        IP_webservisa = slIP_webservisa
        lblUk.Text = uk.ToString & " MB"
        lblProstor.Text = SlobodnoProstora.ToString & " MB"
        C1TrueDBGrid2.Focus()
        Me.Height = 515
    End Sub
    ''' <summary>
    ''' Returns one local database's size in whole MB. sys.master_files counts 8 KB pages over all
    ''' its files, so 12800 pages give 12800*8/1024 = 100, and the integer division truncates. A
    ''' name with no files gives DBNull. A failed query shows a message and returns Nothing. The
    ''' call also overwrites the shared LoginID with "sa".
    ''' </summary>
    Function VelicinaLokBaze(ByVal TImeBaze As String)
        Try
            LoginID = "sa"
            Dim SQLupit = TImeBaze
            Dim Servername As String = "(local)"
            Dim SQLKonekcString
            SQLKonekcString = "Server=" & Servername & "; DataBase=" & "" & ";Integrated Security=SSPI"

            Dim SQLVelicinaBaze
            SQLVelicinaBaze = "SELECT SUM(size*8)/1024 SizeMB"
            SQLVelicinaBaze = SQLVelicinaBaze & " FROM sys.master_files"
            SQLVelicinaBaze = SQLVelicinaBaze & " WHERE DB_NAME(database_id) = @ImeBaze"

            Dim sqlCon As New SqlClient.SqlConnection(SQLKonekcString)
            Dim sqlCmd As New SqlClient.SqlCommand()

            sqlCmd.CommandText = SQLVelicinaBaze
            sqlCmd.CommandType = CommandType.Text
            ' The name is sent as a parameter, so no quoting is needed in the query text.
            sqlCmd.Parameters.AddWithValue("@ImeBaze", If(SQLupit, ""))
            sqlCmd.Connection = sqlCon

            sqlCon.Open()
            Dim Result = sqlCmd.ExecuteScalar()

            sqlCon.Close()

            Return Result
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Marks every row not already on the cloud and recomputes the marked total from zero by
    ''' querying each size again. Rows marked earlier are therefore not counted twice.
    ''' </summary>
    Private Sub cmdOznSve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOznSve.Click
        Dim row As DataRowView
        Dim dr As DataRow
        Dim ImeBaze = ""
        Dim Velicina = ""
        ' This local total hides the field of the same name and is copied into Me.UkOznaceno after
        ' the loop, even when an error cut the loop short.
        Dim UkOznaceno = 0
        Try
            frmStatusMessage2 = New frmStatus

            frmStatusMessage2.Show("Označavam ..." + Chr(13) + Funkcije.prc("Pričekajte... "))

            For Each row In TBazeDV
                dr = row.Row
                ' Rows marked "X" are not touched, because btnPrebaci_Click would overwrite their
                ' remote copies.
                If dr("Prebacena") <> "X" Then
                    dr("Oznaka") = 1
                    ImeBaze = dr("ImeBaze")
                    Velicina = VelicinaLokBaze(ImeBaze)
                    UkOznaceno = UkOznaceno + Velicina
                    dr.EndEdit()
                End If
            Next
            frmStatusMessage2.close()
        Catch ex As Exception
            frmStatusMessage2.close()
            MessageBox.Show(ex.Message)
        End Try
        Me.UkOznaceno = UkOznaceno
        lblOznUk.Text = UkOznaceno.ToString & " MB"
        C1TrueDBGrid2.Focus()
    End Sub

    ''' <summary>
    ''' Clears every mark, including those on rows already on the cloud, and resets the total to 0
    ''' without querying any sizes.
    ''' </summary>
    Private Sub cmdBrisiOzn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrisiOzn.Click
        Dim row As DataRowView
        Dim dr As DataRow

        For Each row In TBazeDV
            dr = row.Row
            dr("Oznaka") = 0
            dr.EndEdit()
        Next
        UkOznaceno = 0
        lblOznUk.Text = UkOznaceno.ToString & " MB"
        C1TrueDBGrid2.Focus()
    End Sub

    ''' <summary>
    ''' For edits in the Oznaka column, adds the row's size to UkOznaceno when the new value is "1"
    ''' and subtracts it when "0". For example, marking a 100 MB row with a total of 250 gives 350.
    ''' A row already on the cloud cannot be marked: the user is told and the mark is reset before
    ''' the total changes.
    ''' </summary>
    Private Sub C1TrueDBGrid2_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1TrueDBGrid2.Change

        ' Any error, such as a size that comes back as DBNull, moves on to the next statement, so
        ' the total may be left unchanged for that click.
        On Error Resume Next
        Dim Col = C1TrueDBGrid2.Col
        Dim DataFld = C1TrueDBGrid2.Columns.Item(Col).datafield
        Dim gRow As DataRowView
        Dim VelicinaPrebOzna = 0

        Dim Oznaka As String = "0"
        Dim ImeBaze = ""
        Dim Prebacena As String = ""

        If TBazeDV.Count > 0 Then
            gRow = TBazeCM.Current
            ImeBaze = gRow("ImeBaze")
            Oznaka = gRow("Oznaka")
            Prebacena = gRow("Prebacena")
        End If
        If DataFld = "Oznaka" Then
            VelicinaPrebOzna = VelicinaLokBaze(ImeBaze)

            If Oznaka = "1" Then
                If Prebacena = "X" Then
                    Dim cc As String
                    cc = ""
                    cc = cc & "Baza " & ImeBaze & " već postoji na cloudu."
                    cc = cc & Chr(13) & "Ako je želite prebaciti, treba je prethodno izbrisati sa clouda. "
                    cc = cc & Chr(13) & Chr(13) & "To možete učiniti dugmetom 'Prebaci red'. "
                    MsgBox(cc)
                    Dim gRow1 As DataRowView
                    gRow1 = TBazeCM.Current
                    gRow1("Oznaka") = 0
                    gRow1.EndEdit()
                    Exit Sub
                End If
                UkOznaceno = UkOznaceno + VelicinaPrebOzna
            End If
            If Oznaka = "0" Then
                UkOznaceno = UkOznaceno - VelicinaPrebOzna
            End If
            lblOznUk.Text = UkOznaceno.ToString & " MB"
        End If
    End Sub

    Private Sub C1TrueDBGrid2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1TrueDBGrid2.Click

    End Sub

    ''' <summary>
    ''' Decodes the current database name into module, year and firm code for the labels. Names with
    ''' a year have the form prefix, firm code, one separator, four-digit year. For "FinZABC_2024",
    ''' Right 4 gives "2024", Left(len-5) gives "FinZABC", and dropping the 4 prefix characters
    ''' leaves "ABC".
    ''' </summary>
    Private Sub C1TrueDBGrid2_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles C1TrueDBGrid2.RowColChange
        On Error Resume Next
        Dim gRow As DataRowView

        Dim ImeBaze = ""
        TekVelicina = 0
        If TBazeDV.Count > 0 Then
            gRow = TBazeCM.Current
            ImeBaze = gRow("ImeBaze")
            ' TekVelicina keeps the "100 MB" text of this row for btnPrebaciRed_Click.
            TekVelicina = gRow("Velicina")
        End If
        lblImeBaze.Text = ImeBaze
        lblFirma.Text = ""
        lblModul.Text = ""
        lblGodina.Text = ""
        lblTip.Text = ""
        Dim SkDesno As String
        Dim SkraceniNaziv As String
        SkDesno = ""
        ' "-1" stays as the lookup key when no branch yields a firm code, as for Knjig, Arhiva or
        ' unknown names.
        SkraceniNaziv = "-1"

        ' Each prefix ending in Z is tested before the shorter prefix it starts with. Otherwise
        ' "Fin" would also match "FinZ" names and leave the Z in the firm code.
        If Microsoft.VisualBasic.Left(ImeBaze, 4) = "FinZ" Then
            lblModul.Text = "Financijsko"
            lblGodina.Text = Microsoft.VisualBasic.Right(ImeBaze, 4)
            SkDesno = Microsoft.VisualBasic.Left(ImeBaze, Len(ImeBaze) - 5)
            SkraceniNaziv = Microsoft.VisualBasic.Right(SkDesno, Len(SkDesno) - 4)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = ""
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 3) = "Fin" Then
            lblModul.Text = "Financijsko"
            lblGodina.Text = Microsoft.VisualBasic.Right(ImeBaze, 4)
            SkDesno = Microsoft.VisualBasic.Left(ImeBaze, Len(ImeBaze) - 5)
            SkraceniNaziv = Microsoft.VisualBasic.Right(SkDesno, Len(SkDesno) - 3)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = ""
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 4) = "MatZ" Then
            lblModul.Text = "Materijalno - proizvodnja"
            lblGodina.Text = Microsoft.VisualBasic.Right(ImeBaze, 4)
            SkDesno = Microsoft.VisualBasic.Left(ImeBaze, Len(ImeBaze) - 5)
            SkraceniNaziv = Microsoft.VisualBasic.Right(SkDesno, Len(SkDesno) - 4)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = ""
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 3) = "Mat" Then
            lblModul.Text = "Materijalno - proizvodnja"
            lblGodina.Text = Microsoft.VisualBasic.Right(ImeBaze, 4)
            SkDesno = Microsoft.VisualBasic.Left(ImeBaze, Len(ImeBaze) - 5)
            SkraceniNaziv = Microsoft.VisualBasic.Right(SkDesno, Len(SkDesno) - 3)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = ""
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 4) = "PlaZ" Then
            ' Payroll names carry no year, so the firm code is everything after the prefix.
            lblModul.Text = "Obračun plaća"
            lblGodina.Text = ""
            SkraceniNaziv = Microsoft.VisualBasic.Right(ImeBaze, Len(ImeBaze) - 4)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = ""
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 3) = "Pla" Then
            lblModul.Text = "Obračun plaća"
            lblGodina.Text = ""
            SkraceniNaziv = Microsoft.VisualBasic.Right(ImeBaze, Len(ImeBaze) - 3)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = ""
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 4) = "RobZ" Then
            lblModul.Text = "Robno - veleprodaja"
            lblGodina.Text = Microsoft.VisualBasic.Right(ImeBaze, 4)
            SkDesno = Microsoft.VisualBasic.Left(ImeBaze, Len(ImeBaze) - 5)
            SkraceniNaziv = Microsoft.VisualBasic.Right(SkDesno, Len(SkDesno) - 4)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = ""
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 3) = "Rob" Then
            lblModul.Text = "Robno - veleprodaja"
            lblGodina.Text = Microsoft.VisualBasic.Right(ImeBaze, 4)
            SkDesno = Microsoft.VisualBasic.Left(ImeBaze, Len(ImeBaze) - 5)
            SkraceniNaziv = Microsoft.VisualBasic.Right(SkDesno, Len(SkDesno) - 3)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = ""
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 4) = "SzrZ" Then
            lblModul.Text = "Obrtničko"
            lblGodina.Text = Microsoft.VisualBasic.Right(ImeBaze, 4)
            SkDesno = Microsoft.VisualBasic.Left(ImeBaze, Len(ImeBaze) - 5)
            SkraceniNaziv = Microsoft.VisualBasic.Right(SkDesno, Len(SkDesno) - 4)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = ""
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 3) = "Szr" Then
            lblModul.Text = "Obrtničko"
            lblGodina.Text = Microsoft.VisualBasic.Right(ImeBaze, 4)
            SkDesno = Microsoft.VisualBasic.Left(ImeBaze, Len(ImeBaze) - 5)
            SkraceniNaziv = Microsoft.VisualBasic.Right(SkDesno, Len(SkDesno) - 3)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = ""
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 5) = "VirmZ" Then
            lblModul.Text = "Virmani"
            SkDesno = ImeBaze
            SkraceniNaziv = Microsoft.VisualBasic.Right(SkDesno, Len(SkDesno) - 5)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = ""
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 4) = "Virm" Then
            lblModul.Text = "Virmani"
            SkDesno = ImeBaze
            SkraceniNaziv = Microsoft.VisualBasic.Right(SkDesno, Len(SkDesno) - 4)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = ""
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 6) = "OsnSrZ" Then
            lblModul.Text = "Osnovna sredstva"
            SkDesno = ImeBaze
            SkraceniNaziv = Microsoft.VisualBasic.Right(SkDesno, Len(SkDesno) - 6)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = ""
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 5) = "OsnSr" Then
            lblModul.Text = "Osnovna sredstva"
            SkDesno = ImeBaze
            SkraceniNaziv = Microsoft.VisualBasic.Right(SkDesno, Len(SkDesno) - 5)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = ""
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 6) = "KnjigZ" Then
            lblModul.Text = "Knjigovodstvo"
            lblFirma.Text = "Sve firme"
            lblTip.Text = "Lista firmi"
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 5) = "Knjig" Then
            lblModul.Text = "Knjigovodstvo"
            lblFirma.Text = "Sve firme"
            lblTip.Text = "Lista firmi"
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 5) = "PutnZ" Then
            lblModul.Text = "Putni nalozi"
            lblGodina.Text = Microsoft.VisualBasic.Right(ImeBaze, 4)
            SkDesno = Microsoft.VisualBasic.Left(ImeBaze, Len(ImeBaze) - 5)
            SkraceniNaziv = Microsoft.VisualBasic.Right(SkDesno, Len(SkDesno) - 5)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = ""
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 4) = "Putn" Then
            lblModul.Text = "Putni nalozi"
            lblGodina.Text = Microsoft.VisualBasic.Right(ImeBaze, 4)
            SkDesno = Microsoft.VisualBasic.Left(ImeBaze, Len(ImeBaze) - 5)
            SkraceniNaziv = Microsoft.VisualBasic.Right(SkDesno, Len(SkDesno) - 4)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = ""
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 7) = "UraIraZ" Then
            lblModul.Text = "Ura Ira"
            lblGodina.Text = Microsoft.VisualBasic.Right(ImeBaze, 4)
            SkDesno = Microsoft.VisualBasic.Left(ImeBaze, Len(ImeBaze) - 5)
            SkraceniNaziv = Microsoft.VisualBasic.Right(SkDesno, Len(SkDesno) - 7)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = "Knjige ulaznih, izlaznih računa ..."
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 6) = "UraIra" Then
            lblModul.Text = "Ura Ira"
            lblGodina.Text = Microsoft.VisualBasic.Right(ImeBaze, 4)
            SkDesno = Microsoft.VisualBasic.Left(ImeBaze, Len(ImeBaze) - 5)
            SkraceniNaziv = Microsoft.VisualBasic.Right(SkDesno, Len(SkDesno) - 6)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = "Knjige ulaznih, izlaznih računa ..."
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 5) = "BlagZ" Then
            lblModul.Text = "Blagajničko"
            lblGodina.Text = Microsoft.VisualBasic.Right(ImeBaze, 4)
            SkDesno = Microsoft.VisualBasic.Left(ImeBaze, Len(ImeBaze) - 5)
            SkraceniNaziv = Microsoft.VisualBasic.Right(SkDesno, Len(SkDesno) - 5)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = ""
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 4) = "Blag" Then
            lblModul.Text = "Blagajničko"
            lblGodina.Text = Microsoft.VisualBasic.Right(ImeBaze, 4)
            SkDesno = Microsoft.VisualBasic.Left(ImeBaze, Len(ImeBaze) - 5)
            SkraceniNaziv = Microsoft.VisualBasic.Right(SkDesno, Len(SkDesno) - 4)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = ""
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 6) = "Arhiva" Then
            lblModul.Text = "Arhiva"
            lblGodina.Text = ""
            lblFirma.Text = "Sve"
            lblTip.Text = "Podaci o smještaju arhive"
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 3) = "Hon" Then
            lblModul.Text = "Drugi prihodi"
            lblGodina.Text = ""
            SkDesno = ImeBaze
            SkraceniNaziv = Microsoft.VisualBasic.Right(SkDesno, Len(SkDesno) - 3)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = ""
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 7) = "MaloprZ" Then
            lblModul.Text = "Maloprodaja"
            lblGodina.Text = Microsoft.VisualBasic.Right(ImeBaze, 4)
            SkDesno = Microsoft.VisualBasic.Left(ImeBaze, Len(ImeBaze) - 5)
            SkraceniNaziv = Microsoft.VisualBasic.Right(SkDesno, Len(SkDesno) - 7)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = ""
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 6) = "Malopr" Then
            lblModul.Text = "Maloprodaja"
            lblGodina.Text = Microsoft.VisualBasic.Right(ImeBaze, 4)
            SkDesno = Microsoft.VisualBasic.Left(ImeBaze, Len(ImeBaze) - 5)
            SkraceniNaziv = Microsoft.VisualBasic.Right(SkDesno, Len(SkDesno) - 6)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = ""
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 6) = "ListeZ" Then
            lblModul.Text = "Liste"
            lblGodina.Text = ""
            SkraceniNaziv = Microsoft.VisualBasic.Right(ImeBaze, Len(ImeBaze) - 6)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = "Lista artikala, kupci i dobavljači ..."
        ElseIf Microsoft.VisualBasic.Left(ImeBaze, 5) = "Liste" Then
            lblModul.Text = "Liste"
            lblGodina.Text = ""
            SkraceniNaziv = Microsoft.VisualBasic.Right(ImeBaze, Len(ImeBaze) - 5)
            lblFirma.Text = SkraceniNaziv
            lblTip.Text = "Lista artikala, kupci i dobavljači ..."
        Else
        End If

        ' Because FirmeDV is sorted by Rbr, Find compares the firm code with Rbr. On a hit, the
        ' Firme current row moves there and its Naziv is appended to the label.
        Dim RowFnd = FirmeDV.Find(SkraceniNaziv)
        If RowFnd <> -1 Then
            FirmeCM.Position = RowFnd
            Dim row1 As DataRowView
            Dim dr1 As DataRow
            row1 = FirmeCM.Current
            dr1 = row1.Row
            lblFirma.Text = lblFirma.Text & " - " & dr1.Item("Naziv")
        Else
        End If

        ' With nothing marked, the marked-total label shows the current row's size text instead.
        If UkOznaceno = 0 Then
            lblOznUk.Text = TekVelicina.ToString
        End If

    End Sub

    ''' <summary>
    ''' Transfers only the current row. It checks, in order, for a cloud prefix, a WSERVER login, a
    ''' known server name, a non-empty list, overwrite confirmation and free space. Exit Sub inside
    ''' the Try still runs Finally, which puts the web-service settings back.
    ''' </summary>
    Private Sub btnPrebaciRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrebaciRed.Click
        Dim row As DataRowView
        Dim VelicinaRedaB
        Dim slPREKO_WEB_SERVISA
        Dim slIP_webservisa
        Dim PrebacenaRed
        Try
            slPREKO_WEB_SERVISA = PREKO_WEB_SERVISA
            PREKO_WEB_SERVISA = True
            slIP_webservisa = IP_webservisa
            IP_webservisa = Funkcije.DeKriptiraj("xyz2xo{mtxz" & ChrW(131) & "r€=s€" & ChrW(127))
            If RPrefiks = "" Then
                TPoruka = "Ne možete prebaciti podatke na CLOUD prije nego što se registrirate kao naš CLOUD korisnik."
                TPoruka = TPoruka & Chr(13) & Chr(13) & "Registrirajte se kao CLOUD korisnik, pa onda prebacite svoje podatke na CLOUD."
                MsgBox(TPoruka)
                Exit Sub
            End If

            If WSERVER = 0 Then
                TPoruka = "Niste se prijavili kao CLOUD korisnik."
                TPoruka = TPoruka & Chr(13) & Chr(13) & "Prijavte se kao CLOUD korisnik, pa onda prebacite svoje podatke na CLOUD."
                MsgBox(TPoruka)
                Exit Sub
            End If

            ' BazaPostojiNaCloudu assigns ImeServera, and Button1_Click calls it for each listed
            ' database, so this check passes once the list has been loaded.
            If ImeServera Is Nothing Then
                TPoruka = "Niste testirali Nordaza SQL Server."
                TPoruka = TPoruka & Chr(13) & Chr(13) & "Najprije testirajte CLOUD Nordaza SQL Server, pa onda prebacite svoje podatke na CLOUD."
                MsgBox(TPoruka)
                Exit Sub
            End If

            If TBazeDV.Count = 0 Then
                C1TrueDBGrid2.Focus()
                Exit Sub
            End If

            row = TBazeCM.Current
            TImeBaze = row("ImeBaze")
            PrebacenaRed = row("Prebacena")

            ' Sending a row marked "X" again replaces its remote copy, so the user must confirm
            ' first.
            If PrebacenaRed = "X" Then
                Dim Poruka
                Poruka = ""
                Poruka = "Baza " & TImeBaze & " već postoji na CLOUDU."
                Poruka = Poruka & Chr(13)
                Poruka = Poruka & "Ponovnim prebacivanjem pregazit ćete tu bazu lokalnom bazom " & TImeBaze & "."
                Poruka = Poruka & Chr(13) & Chr(13)
                Poruka = Poruka & "Jeste li sigurni?"
                If (MessageBox.Show(Poruka, "Nordaza", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No) Then
                    Exit Sub
                End If
            End If

            VelicinaRedaB = 0
            ' TekVelicina holds text such as "100 MB". Dropping the last three characters " MB"
            ' leaves "100", and Int gives 100.
            VelicinaRedaB = Microsoft.VisualBasic.Int(Microsoft.VisualBasic.Left(TekVelicina, Len(TekVelicina) - 3))

            If VelicinaRedaB > SlobodnoProstora Then
                TPoruka = "Nemate dovoljno prostora na svom CLOUD-u."
                TPoruka = TPoruka & Chr(13) & Chr(13) & "Zatražite od providera da vam dodijeli još prostora na CLOUD-u."
                MsgBox(TPoruka)

                Exit Sub
            End If

            lblStatus.Text = "Priprema..."
            lblStatus.Refresh()

            ' Deleting and recreating the folder leaves it empty before the new backup file is
            ' written.
            If System.IO.Directory.Exists(PrebDir) = True Then
                System.IO.Directory.Delete(PrebDir, True)
            End If

            If System.IO.Directory.Exists(PrebDir) = False Then
                MkDir(PrebDir)
            End If


            ' The prefix is rebuilt here in case RPrefiks changed after the form loaded.
            If RPrefiks = "" Then
                PrefiksBaza = "a" & SQLPrefiks & "_"
            Else
                PrefiksBaza = "a" & RPrefiks & "_"
            End If

            PrebaciBazuNaCloud(TImeBaze)

            ' Free space is reduced only for a database that was not on the cloud before, since an
            ' overwrite replaces an existing copy.
            If PrebacenaRed <> "X" Then
                If PREBACENA = True Then
                    row("Prebacena") = "X"
                    row.EndEdit()
                    SlobodnoProstora = SlobodnoProstora - VelicinaRedaB
                    lblProstor.Text = SlobodnoProstora.ToString & " MB"
                    lblProstor.Refresh()
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            PREKO_WEB_SERVISA = slPREKO_WEB_SERVISA
            IP_webservisa = slIP_webservisa
        End Try

    End Sub

    ''' <summary>
    ''' Transfers every marked row in grid order. The whole marked total is checked against free
    ''' space before anything is sent, and the shared web-service settings are restored in Finally.
    ''' </summary>
    Private Sub btnPrebaci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrebaci.Click
        Dim row As DataRowView
        Dim dr As DataRow
        Dim VelicinaRedaB, VelicinaRedaMB
        Dim slPREKO_WEB_SERVISA
        Dim slIP_webservisa
        Try
            slPREKO_WEB_SERVISA = PREKO_WEB_SERVISA
            PREKO_WEB_SERVISA = True
            slIP_webservisa = IP_webservisa
            IP_webservisa = Funkcije.DeKriptiraj("xyz2xo{mtxz" & ChrW(131) & "r€=s€" & ChrW(127))
            If RPrefiks = "" Then
                TPoruka = "Ne možete prebaciti podatke na CLOUD prije nego što se registrirate kao naš CLOUD korisnik."
                TPoruka = TPoruka & Chr(13) & Chr(13) & "Registrirajte se kao CLOUD korisnik, pa onda prebacite svoje podatke na CLOUD ."
                MsgBox(TPoruka)
                Exit Sub
            End If

            If WSERVER = 0 Then
                TPoruka = "Niste se prijavili kao CLOUD korisnik."
                TPoruka = TPoruka & Chr(13) & Chr(13) & "Prijavte se kao CLOUD korisnik, pa onda prebacite svoje podatke na CLOUD."
                MsgBox(TPoruka)
                Exit Sub
            End If

            If ImeServera Is Nothing Then
                TPoruka = "Niste testirali Nordaza SQL Server."
                TPoruka = TPoruka & Chr(13) & Chr(13) & "Najprije testirajte CLOUD Nordaza SQL Server, pa onda prebacite svoje podatke na CLOUD."
                MsgBox(TPoruka)
                Exit Sub
            End If

            ' UkOznaceno covers only rows marked through the grid handlers, so free space is
            ' checked against that total.
            If UkOznaceno > SlobodnoProstora Then
                TPoruka = "Nemate dovoljno prostora na svom CLOUD-u."
                TPoruka = TPoruka & Chr(13) & Chr(13) & "Zatražite od providera da vam dodijeli još prostora na CLOUD-u"
                TPoruka = TPoruka & Chr(13) & "ili skinite neku od oznaka."
                MsgBox(TPoruka)

                Exit Sub
            End If

            Dim OznacenoNesto = False
            Dim UkupnoOznacenihBaza = 0
            ' The first pass counts marked rows so the progress label can show "name i/n".
            For Each row In TBazeDV
                dr = row.Row
                ' Oznaka holds "0" or "1" as text, and the late-bound comparison with 1 converts
                ' it to a number.
                If dr("Oznaka") = 1 Then
                    UkupnoOznacenihBaza = UkupnoOznacenihBaza + 1
                    OznacenoNesto = True
                End If
            Next
            If OznacenoNesto = False Then
                MsgBox(Funkcije.prc("Niste označili ni jedan redak."), , "Nordaza")
                Exit Sub
            End If

            lblStatus.Text = "Priprema..."
            lblStatus.Refresh()

            If System.IO.Directory.Exists(PrebDir) = True Then
                System.IO.Directory.Delete(PrebDir, True)
            End If

            If System.IO.Directory.Exists(PrebDir) = False Then
                MkDir(PrebDir)
            End If

            Dim index = 1
            For Each row In TBazeDV
                dr = row.Row
                TImeBaze = dr("ImeBaze")
                VelicinaRedaMB = dr("Velicina")
                ' "100 MB" becomes 100 as in the single-row button. This is done for every row,
                ' marked or not.
                VelicinaRedaB = Microsoft.VisualBasic.Int(Microsoft.VisualBasic.Left(VelicinaRedaMB, Len(VelicinaRedaMB) - 3))

                If dr("Oznaka") = 1 Then
                    lblProgres.Text = TImeBaze & "    " & index.ToString & "/" & UkupnoOznacenihBaza.ToString
                    lblProgres.Refresh()

                    PrebaciBazuNaCloud(TImeBaze)

                    ' PrebaciBazuNaCloud clears PREBACENA first, so it reflects this database
                    ' only. A failed database keeps its mark and the loop goes on to the next one.
                    If PREBACENA = True Then
                        row("Prebacena") = "X"
                        row.EndEdit()

                        SlobodnoProstora = SlobodnoProstora - VelicinaRedaB
                        lblProstor.Text = SlobodnoProstora.ToString & " MB"
                        lblProstor.Refresh()
                    End If
                    index = index + 1
                End If
            Next
            lblProgres.Text = ""
            lblStatus.Text = "Prebacivanje završeno."
            lblStatus.Refresh()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            PREKO_WEB_SERVISA = slPREKO_WEB_SERVISA
            IP_webservisa = slIP_webservisa
        End Try
    End Sub

    Public Sub PrebaciBazuNaCloud(ByVal TImeBaze)
        Try
            PREBACENA = False
            If PrebaciBazuBck(TImeBaze, PrebDir & "\" & TImeBaze) Then RestaurirajNaCloud("c:/tmp/Cloud/" & RPrefiks & "/" & GImefajla, PrefiksBaza & TImeBaze)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Drops a remote database with one batch sent through the web service. SINGLE_USER WITH
    ''' ROLLBACK IMMEDIATE ends other sessions so DROP is not blocked by open connections. Quotes
    ''' are doubled inside the string literal and ] is doubled inside the brackets. A result other
    ''' than 5 sets GlobalGRESKA.
    ''' </summary>
    Public Sub BrisiBazuCloud(ByVal ImeBazeB)
        Try
            ' Nothing is sent when Funkcije.BazaPostoji returns False for this name.
            If Funkcije.BazaPostoji(ImeBazeB) = False Then
                Exit Sub
            End If

            ' This connection string is passed to the web service, which runs the batch against
            ' ImeServera with the shared login.
            TConnStr = "Server=" & ImeServera & "; DataBase=" & ";User Id=" & LoginID & ";" & "Password=" & Password & ";"
            Dim dbsc As String = "USE master " & "IF EXISTS (SELECT * FROM master..sysdatabases " _
                                     & "WHERE Name = '" & Replace(ImeBazeB, "'", "''") & "')" & vbNewLine _
                                     & " ALTER DATABASE [" & Replace(ImeBazeB, "]", "]]") & "] SET SINGLE_USER WITH ROLLBACK IMMEDIATE" & vbNewLine _
                                     & " DROP DATABASE [" & Replace(ImeBazeB, "]", "]]") & "]"
            ' PreAuthenticate sends the credentials with the first request instead of waiting for
            ' a challenge.
            Dim f As NetworkCredential = New NetworkCredential(CrdntKorisnIme, CrdntLozinka)
            ws.PreAuthenticate = True
            ws.Credentials = f
            ws.Url = "http://" & IP_webservisa & "/AdcServis/AdcService.asmx"
            If Not ws.obaviSQLkomandu(dbsc, TConnStr) = 5 Then
                GlobalGRESKA = True
                MsgBox("Greška s SQL Serverom 85478 - brisanje baze " & ImeBazeB)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the local database to &lt;folder of Ime_fajla&gt;\&lt;TImeBaze&gt;.bck, then uploads
    ''' it under the prefixed name and records that name in GImefajla. Returns True only when both
    ''' steps succeed. The early Exit Function returns Nothing, which the If in PrebaciBazuNaCloud
    ''' treats as False.
    ''' </summary>
    Public Function PrebaciBazuBck(ByVal TImeBaze As String, ByVal Ime_fajla As String)
        Try
            If RPrefiks = "" Then
                TPoruka = "Ne možete prebaciti podatke na CLOUD prije nego što se registrirate kao naš CLOUD korisnik."
                TPoruka = TPoruka & Chr(13) & Chr(13) & "Registrirajte se kao CLOUD korisnik, pa onda prebacite svoje podatke na CLOUD ."
                MsgBox(TPoruka)
                Exit Function
            End If

            ' Path do datoteke (sve bez imena datoteke)
            Dim Path = System.IO.Path.GetDirectoryName(Ime_fajla)

            Dim ImeBezTock As String
            Dim ImeBezTo_fajla As String
            ImeBezTock = TImeBaze & "." & "bck"
            ImeBezTo_fajla = Path & "\" & ImeBezTock

            If System.IO.File.Exists(Path & "\" & ImeBezTock) = True Then
                System.IO.File.Delete(Path & "\" & ImeBezTock)
            End If

            Dim SQLKonekcString = "Server=(local);Integrated Security=True"
            Dim SQLLog As String
            ' WITH INIT overwrites earlier backup sets in the file instead of appending, so the
            ' file holds only this backup.
            SQLLog = "BACKUP DATABASE [" & Replace(TImeBaze, "]", "]]") & "] TO DISK= '" & Replace(ImeBezTo_fajla, "'", "''") & "' WITH INIT"
            ' obaviSQLkomanduLok reports success with 5 wherever it is used in this file.
            If Not DAcc.obaviSQLkomanduLok(SQLLog, SQLKonekcString) = 5 Then
                MsgBox("Na mogu kopirati " & TImeBaze)
                Return False
            End If
            lblStatus.Text = ImeBezTock & " snimljena u C:\NordazaTekBaza"
            lblStatus.Refresh()
            ' The uploaded name gets the same prefix as the remote database, so the restore step
            ' can take the database name from the file name.
            ImeBezTock = PrefiksBaza & ImeBezTock
            GImefajla = ImeBezTock
            If Not PrekopirajFajlNaServer(ImeBezTo_fajla, ImeBezTock) Then Return False
            lblStatus.Text = "Fajl " & ImeBezTock & " prekopiran na server."
            lblStatus.Refresh()
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Asks the remote server, through DAcc.BazaPostojiLok, whether a database exists. Results 0
    ''' and 1 mean not found, and any other value means found. It also assigns the shared
    ''' ImeServera, LoginID and Password that later connection strings read.
    ''' </summary>
    Public Function BazaPostojiNaCloudu(ByVal ImeBaze)
        Dim TmpPostojiLi = 0
        ImeServera = Funkcije.DeKriptiraj(":6157=5=7<<@")
        LoginID = "sa"
        Password = Funkcije.DeKriptiraj("nLnw}t_O,s<")
        Dim TConnStr As String = "Server=" & ImeServera & "; DataBase=" & "" & ";User Id=" & LoginID & ";" & "Password=" & Password & ";"
        TmpPostojiLi = DAcc.BazaPostojiLok(ImeBaze, TConnStr)
        If TmpPostojiLi = 0 Or TmpPostojiLi = 1 Then
            BazaPostojiNaCloudu = False
        Else
            BazaPostojiNaCloudu = True
        End If
    End Function

    ''' <summary>
    ''' Replaces a remote database with the uploaded backup: disconnects users, drops the database,
    ''' restores it, reports the outcome and deletes the uploaded file. The name check only warns,
    ''' and the restore still uses the file's base name. PrebaciBazuNaCloud passes a file and a
    ''' database with the same prefixed name, so they match on that path.
    ''' </summary>
    Private Sub RestaurirajNaCloud(ByVal ImeFajla, ByVal ImeBaze)
        Dim Ime_fajla_bez_path As String

        ' Ispitaj da li je razlicito ime backupa od baze. Ako je razlicito obavjesti korisnika
        '-----------------------------------
        Ime_fajla_bez_path = System.IO.Path.GetFileNameWithoutExtension(ImeFajla)

        If Ime_fajla_bez_path <> ImeBaze Then
            MsgBox("Ime baze i backupa moraju biti isti.")
        End If

        ' Other sessions are ended only when the database exists, and BrisiBazuCloud repeats its
        ' own existence check.
        If BazaPostojiNaCloudu(ImeBaze) = True Then
            OdspojiBazu(Ime_fajla_bez_path)
        End If

        lblStatus.Text = "Brišem bazu  ..."
        lblStatus.Refresh()
        BrisiBazuCloud(ImeBaze)
        lblStatus.Text = ""
        lblStatus.Refresh()
        lblStatus.Text = "Restauriram bazu " & ImeBaze
        lblStatus.Refresh()

        RestaurirajBazu(Ime_fajla_bez_path, ImeFajla)

        If PREBACENA = True Then
            lblStatus.Text = "Baza " & ImeBaze & " restaurirana."
            lblStatus.Refresh()
        Else
            lblStatus.Text = "Baza " & ImeBaze & " NIJE restaurirana."
            lblStatus.Refresh()
        End If

        ' The FTP copy is deleted whether or not the restore succeeded.
        DeleteFtpFile(GFtpPunoImeFajla)
    End Sub

    ''' <summary>
    ''' Runs RESTORE on the remote server from a disk path, naming the database after the file's
    ''' base name. PREBACENA becomes True only for result 5, and False on any other result or an
    ''' exception.
    ''' </summary>
    Private Sub RestaurirajBazu(ByVal TImeBaze, ByVal ImeFajla)
        Try
            ImeServera = Funkcije.DeKriptiraj(":6157=5=7<<@")
            LoginID = "sa"
            Password = Funkcije.DeKriptiraj("nLnw}t_O,s<")
            Dim TConnStr As String
            TConnStr = "Server=" & ImeServera & "; DataBase=" & "" & ";User Id=" & LoginID & ";" & "Password=" & Password & ";"

            Dim SQLLog As String
            ' Without WITH MOVE, the data and log files are restored to the file paths recorded in
            ' the backup.
            SQLLog = "RESTORE DATABASE [" & Replace(TImeBaze, "]", "]]") & "] FROM DISK='" & Replace(ImeFajla, "'", "''") & "'"
            If Not DAcc.obaviSQLkomanduLok(SQLLog, TConnStr) = 5 Then
                MsgBox("Restauriranje neuspješno. " & TImeBaze)
                PREBACENA = False
                Exit Sub
            End If
            PREBACENA = True
        Catch ex As Exception
            PREBACENA = False
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Puts a remote database into single-user mode, rolling back other sessions at once, so the
    ''' drop that follows is not blocked. Its result is not checked.
    ''' </summary>
    Private Sub OdspojiBazu(ByVal TImeBaze)
        Try
            ImeServera = Funkcije.DeKriptiraj(":6157=5=7<<@")
            LoginID = "sa"
            Password = Funkcije.DeKriptiraj("nLnw}t_O,s<")
            Dim TConnStr As String
            TConnStr = "Server=" & ImeServera & "; DataBase=" & "" & ";User Id=" & LoginID & ";" & "Password=" & Password & ";"

            Dim SQLLog As String
            SQLLog = "ALTER DATABASE [" & Replace(TImeBaze, "]", "]]") & "] SET SINGLE_USER WITH ROLLBACK IMMEDIATE"
            If Not DAcc.obaviSQLkomanduLok(SQLLog, TConnStr) = 5 Then
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uploads the local file nPnFl to the FTP server as Cloud/&lt;RPrefiks&gt;/&lt;nFl&gt;. The
    ''' parent Cloud folder is ensured before its subfolder, and a remote file of the same name is
    ''' deleted first. Returns True after the upload. Any error shows a message and returns False.
    ''' </summary>
    Public Function PrekopirajFajlNaServer(ByVal nPnFl, ByVal nFl)
        Try
            Dim User = DeKriptiraj("bfdghu5n}z")
            Dim sif = DeKriptiraj("qqufzz<>")

            ' ===========================
            ' 1. PRIPREMA FOLDERA U BAZI
            ' --------------------------

            Dim trenDirektorija = "ftp://ftp.nordaza.example/"
            Dim trenJeFolder As String = "Cloud"

            ' ================================================
            ' 1.1. ako folder u bazi ne postoji - stvori ga
            ' ------------------------------------------------
            If DoesFtpDirectoryExist(trenDirektorija & trenJeFolder) = False Then
                Dim request2 As System.Net.FtpWebRequest = DirectCast(System.Net.WebRequest.Create(trenDirektorija & trenJeFolder), System.Net.FtpWebRequest)
                request2.Credentials = New System.Net.NetworkCredential(User, sif)
                'Ask the server to create the directory.
                request2.Method = System.Net.WebRequestMethods.Ftp.MakeDirectory

                Dim response2 = DirectCast(request2.GetResponse(), System.Net.FtpWebResponse)
                response2.Close()
            End If

            ' ================================================
            ' 1.2. susbsetirani folder neka se zove Prefiks i
            ' neka bude pod folderom iznad (Cloud)
            ' ------------------------------------------------
            Dim SubJdFolder As String = "Cloud/" & RPrefiks
            If DoesFtpDirectoryExist(trenDirektorija & SubJdFolder) = False Then
                Dim request As System.Net.FtpWebRequest = DirectCast(System.Net.WebRequest.Create(trenDirektorija & SubJdFolder), System.Net.FtpWebRequest)
                request.Credentials = New System.Net.NetworkCredential(User, sif)
                'Ask the server to create the directory.
                request.Method = System.Net.WebRequestMethods.Ftp.MakeDirectory

                Dim response = DirectCast(request.GetResponse(), System.Net.FtpWebResponse)
                response.Close()
            End If

            ' ===================================================================
            ' 2. prebaci na server i to
            ' -------------------------------------------------------------------
            ' Puno ime fajla na serveru
            Dim fInameFajl = trenDirektorija & SubJdFolder & "/" & nFl
            ' ================================================
            ' 2.1. ako prebacivani fajl postoji neka se obrise
            ' ------------------------------------------------
            DeleteFtpFile(fInameFajl)

            GFtpPunoImeFajla = fInameFajl
            lblStatus.Text = "Kopiram " & nFl
            lblStatus.Refresh()
            ' Arguments: show a progress dialog, a 500 ms connection timeout, and no exception if
            ' the user cancels.
            My.Computer.Network.UploadFile(nPnFl, fInameFajl, User, sif, True, 500, FileIO.UICancelOption.DoNothing)
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Lists the folder to test whether it exists. Any exception, including login or network errors
    ''' and not only a missing folder, reads as False, and the caller then tries to create the
    ''' folder.
    ''' </summary>
    Function DoesFtpDirectoryExist(ByVal dirPath)
        Try
            Dim User = DeKriptiraj("bfdghu5n}z")
            Dim sif = DeKriptiraj("qqufzz<>")

            Dim request3 As System.Net.FtpWebRequest = DirectCast(System.Net.WebRequest.Create(dirPath), System.Net.FtpWebRequest)
            request3.Credentials = New System.Net.NetworkCredential(User, sif)
            request3.Method = System.Net.WebRequestMethods.Ftp.ListDirectory
            Dim response3 As System.Net.FtpWebResponse = DirectCast(request3.GetResponse(), System.Net.FtpWebResponse)
            response3.Close()
            Return True
        Catch

            Return False
        End Try
    End Function

    Sub DeleteFtpFile(ByVal dirFile)
        ' Errors are ignored, so deleting a file that isn't there does nothing. That is why it is
        ' called before every upload without a check.
        On Error Resume Next
        'Get the object used to communicate with the server.
        Dim User = DeKriptiraj("bfdghu5n}z")
        Dim sif = DeKriptiraj("qqufzz<>")
        Dim Request As FtpWebRequest = DirectCast(WebRequest.Create(dirFile), FtpWebRequest)
        Request.Credentials = New NetworkCredential(User, sif)

        Request.Method = WebRequestMethods.Ftp.DeleteFile
        Dim response As FtpWebResponse = CType(Request.GetResponse, FtpWebResponse)
        ' The server's reply is written only to the console.
        Console.WriteLine("Delete status: {0}", response.StatusDescription)
        response.Close()
    End Sub

End Class
End Namespace
