' Checks a login against the user table, loads that user's licence settings, limits and remaining
' days onto the form, tests the web service with a HelloWorld call, and lets the user go on to the
' cloud transfer form or to their own SQL server. NadjiKorisnika calls DajVrijeme first, because
' the day count and the last-login stamp come from dtServerDateTime, the database server's clock.
' NadjiKorisnika also fills ZDekl.SQLPrefiks and ZDekl.RPrefiks, which UkVelicina reads to pick
' the databases it sums, and ZDekl.WMaxProstor, from which both transfer buttons derive
' ZDekl.SlobodnoProstora. Option Compare Text makes = and <> on strings ignore case.
Option Compare Text

Imports C1.Win.C1TrueDBGrid
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Math
Imports System.Data.DataSet
Imports System.Security.Cryptography
Imports System.Text
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Web.Services
Imports System.Net
Imports System.Net.WebClient
Imports System.Net.FtpWebRequest
Imports System.Net.FileWebRequest
Imports System.Net.HttpWebRequest
Imports System.Data
Imports System.Data.SqlTypes

Namespace Fin
Partial Public Class frmWebServisInit

  Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

  ''' <summary>
  ''' Returns True only for a login found in KorisniciDV whose password matches. The wrong-password
  ''' path and the exception path leave without setting a result, so they yield Nothing, which
  ''' converts to False. After a match it also stamps today's server date as the last login and
  ''' saves the data set.
  ''' </summary>
  Function NadjiKorisnika(ByVal tLogin, ByVal tPassword)
    Try
      ' POTREBNE FUNKCIJE ***************************************
      DajVrijeme()

      ' POTREBNE DEKLARACIJE ************************************
      Dim KorisnikPostoji As Boolean = False
      Dim PronadjiKorisnika As Object, KorisniciDRV As DataRowView
      Dim KorisniciDR As DataRow
      Dim Passwd, DatumPrjve, DanasDatum, BrojAktiv, DatumIsteka
      Dim Rezultat

      ' PITANJE > Da li postoji korisnik sa ovim logom
      KorisniciDV.Sort = "LoginID"
      ' DataView.Find needs Sort set to the searched column, and clearing RowFilter lets it search
      ' every row. It returns the row's index in the sorted view, or -1 when no LoginID matches.
      KorisniciDV.RowFilter = ""
      PronadjiKorisnika = -1
      PronadjiKorisnika = KorisniciDV.Find(tLogin)

      '## AKO KORISNIK POSTOJI ###########################################
      If PronadjiKorisnika > -1 Then 'AKO KORISNIK POSTOJI
        '**************************************
        '** PRIPREMA REGISTRACIJE
        '**************************************

        Passwd = "" : DatumPrjve = ""
        '## PRONADJI KORISNIKA I DODIJELI VRIJEDNOSTI ####################################
        ' entitetu....
        KorisniciCM.Position = PronadjiKorisnika    ' pronadji i pozicioniraj se na korisnika
        ' The view index from Find is used as the CurrencyManager position. This picks the found
        ' row only while KorisniciCM manages the same sorted, unfiltered view.
        KorisniciDRV = KorisniciCM.Current          ' dodijeli DRV pred.var.
        KorisniciDR = KorisniciDRV.Row              ' dodijeli DR pred.varijabli.
        Passwd = KorisniciDR("Password")            ' dodijeli var. passwd. iz Korisnika
        ' A stored null password becomes an empty string, so such a user passes only with an empty
        ' tPassword.
        If IsDBNull(Passwd) Then Passwd = ""        'sprjecavanje nepostojeceg passworda u korisniku
        '## DEKLARACIJE KORISNICKIH VRIJEDNOSTI ####################################
        If StrComp(tPassword, Passwd, CompareMethod.Binary) <> 0 Then
          ' StrComp with CompareMethod.Binary keeps the password check case-sensitive despite
          ' Option Compare Text. On a mismatch, focus goes back to the password box and the
          ' function leaves at once, before any settings are loaded.
          Rezultat = "Pogrešna lozinka."
          MsgBox(Rezultat)
          KorisnikPostoji = False
          txtSQLPassword.Focus()
          Exit Function
        End If

        ' *** DATUMI PRIJAVE, ISTEKA I DANAS ****************************
        DatumPrjve = DateValue(KorisniciDR("DatumPrijave")).ToShortDateString

        '*** DODIJELI GLOBALNU VARIJABLU ZA PREFIKS SERVISA 
        ZDekl.SQLPrefiks = KorisniciDR("Prefiks")
        ZDekl.RPrefiks = KorisniciDR("RPrefiks")
        ' A null RPrefiks becomes "", the value UkVelicina tests for before it falls back to
        ' SQLPrefiks.
        If IsDBNull(ZDekl.RPrefiks) Then ZDekl.RPrefiks = ""
        ' *** VLASTITI EMAIL  *******************************************
        ZDekl.SQLEmail = KorisniciDR("Email")
        ZDekl.SQLDemoW = KorisniciDR("Demo")
        lblDemo.Text = "Registrirani korisnik"

        ''####################################################################
        ' TTT - ako je zapisano neka velicina, neka se prenese.. inace... 
        '####################################################################
        If Not IsDBNull(KorisniciDR("Fin")) Then
          ' Each module field below is copied only when its column is not null; otherwise it keeps
          ' whatever value it already held before this call.
          TFin = KorisniciDR("Fin")
        End If
        If Not IsDBNull(KorisniciDR("Rob")) Then
          TRob = KorisniciDR("Rob")
        End If
        If Not IsDBNull(KorisniciDR("Mlp")) Then
          TMlp = KorisniciDR("Mlp")
        End If
        If Not IsDBNull(KorisniciDR("Mat")) Then
          TMat = KorisniciDR("Mat")
        End If
        If Not IsDBNull(KorisniciDR("Proiz")) Then
          TProiz = KorisniciDR("Proiz")
        End If
        If Not IsDBNull(KorisniciDR("Pla")) Then
          TPla = KorisniciDR("Pla")
        End If
        If Not IsDBNull(KorisniciDR("Osnsr")) Then
          TOsnsr = KorisniciDR("Osnsr")
        End If
        If Not IsDBNull(KorisniciDR("Szr")) Then
          TSzr = KorisniciDR("Szr")
        End If
        If Not IsDBNull(KorisniciDR("Blag")) Then
          TBlag = KorisniciDR("Blag")
        End If
        If Not IsDBNull(KorisniciDR("Putn")) Then
          TPutn = KorisniciDR("Putn")
        End If

        If Not IsDBNull(KorisniciDR("Kam")) Then
          TKam = KorisniciDR("Kam")
        End If
        If Not IsDBNull(KorisniciDR("Virm")) Then
          TVirm = KorisniciDR("Virm")
        End If
        If Not IsDBNull(KorisniciDR("Kontr")) Then
          TKontr = KorisniciDR("Kontr")
        End If
        If Not IsDBNull(KorisniciDR("Hon")) Then
          THon = KorisniciDR("Hon")
        End If
        If Not IsDBNull(KorisniciDR("BrojKrsnk")) Then
          TtkBrojKrsnk = KorisniciDR("BrojKrsnk")
        End If

        ' *** VLASTITI BROJ FIRMI ***************************************

        If Not IsDBNull(KorisniciDR("MaxBrFirmi")) Then
          ' The same rule holds for the limits. A WMaxProstor that stays non-numeric is treated as
          ' 0 when the transfer buttons compute free space.
          ZDekl.WMaxBrFirmi = KorisniciDR("MaxBrFirmi")
        End If
        ' *** VLASTITI MAXPROSTOR ***************************************
        If Not IsDBNull(KorisniciDR("MaxProstor")) Then
          ZDekl.WMaxProstor = KorisniciDR("MaxProstor")
        End If
        ' *** IZRACUN BROJA DANA ***************************************

        DatumPrjve = DateValue(DatumPrjve)

        DatumIsteka = DateValue(KorisniciDR("DatumIsteka")).ToShortDateString
        DanasDatum = DateValue(dtServerDateTime)

        ' DateDiff("d", today, expiry) counts whole days up to expiry. An expiry five days after
        ' today gives 5, which also turns the label red below. An expiry already past gives a
        ' negative number that is clamped to 0 and shown as "0 dana", the text btnPrebaci2 checks.
        BrojAktiv = DateDiff("d", DanasDatum, DatumIsteka)

        ' ********** BROJ AKTIVACIJA (preostalih DANA) **********
        If BrojAktiv < 0 Then BrojAktiv = 0
        lblBrojDana.Text = BrojAktiv.ToString + " dana"

        If BrojAktiv <= 5 Then
          lblBrojDana.ForeColor = Color.Red
        End If

        ' *** VLASTITI email  **************************************************
        lblEmail.Text = ZDekl.SQLEmail
        ' *** VLASTITI Prefiks *******************************
        lblDemoPrefiks.Text = ZDekl.SQLPrefiks + "   " + ZDekl.RPrefiks
        ' *** VLASTITI MAXPROSTOR ***************************************
        lblMaxProstor.Text = ZDekl.WMaxProstor.ToString + " MB"
        lblProstor.Text = tUkVelicina.ToString + " MB"

        ' ******************************************************************************
        ' ***    U SKLOPU AKTIVACIJE SPREMI TEKUCI DATUM U ZADNJI DATUM ULASKA U PROG
        ' ******************************************************************************
        '*** AKO JE UCITALO KORISNIKA DODIJELI MU DATUMULASKA **********************
        KorisnikPostoji = True
      Else
        '## IAKO KORISNIK NE POSTOJI ######################################
        Rezultat = "Korisničko ime " + tLogin + " nije pronađeno u našoj bazi."
        MsgBox(Rezultat)
        KorisnikPostoji = False
        '*** AKO JE KORISNIK POSTOJI, UPISI TEKUCI DATUM KAO DATUM ZADNJEG ULASKA ***
      End If
      ' Moves back to the found row and writes the server date, without time, to
      ' DatumZadnjegUlaska. EndEdit commits that change to the row, and SpremiDataSet then stores
      ' it.
      If KorisnikPostoji Then
        KorisniciCM.Position = PronadjiKorisnika
        Dim datm = DateValue(dtServerDateTime)
        Dim KorisniciDRV2 As DataRowView = KorisniciCM.Current
        Dim KorisniciDR2 As DataRow = KorisniciDRV2.Row
        KorisniciDR2("DatumZadnjegUlaska") = datm
        KorisniciDR2.EndEdit()
        SpremiDataSet()
      End If
      Return KorisnikPostoji
    Catch ex As Exception
      MessageBox.Show(ex.Message)
      MsgBox("Neuspješna potvrda korisnika." + Chr(13) + "Provjerite jeste li ispravno upisali" + Chr(13) + "korisničko ime i lozinku.")
    End Try
  End Function
  ''' <summary>
  ''' Returns True only when HelloWorld answers "Hello World", with case ignored under Option
  ''' Compare Text. A different answer or an exception gives False, and the status window is closed
  ''' on each outcome.
  ''' </summary>
  Function TestirajWebServis()
    Try
      '*****************************************
      '*******  SLJEDE ZA TESTIRANJE ***********
      '*****************************************
      frmStatusMessage2 = New frmStatus
      frmStatusMessage2.Show("Testiram web servis ..." + Chr(13) + prc("Pričekajte... "))
      Dim PozivMetode = True

      ' The host comes from DeKriptiraj and is kept in ZDekl.IP_webservisa for the URL below. The
      ' credentials are set to empty strings before the proxy is given them.
      ZDekl.IP_webservisa = (DeKriptiraj("xyz2xo{mtxz" + ChrW(131) + "r" + ChrW(8364) + "=s" + ChrW(8364) + Chr(127)))
      ZDekl.CrdntKorisnIme = "" ' id
      ZDekl.CrdntLozinka = ""   ' pwd

      Dim ObjWebSvs As New AdcServis.AdcService
      Dim SvCredentials As New NetworkCredential(ZDekl.CrdntKorisnIme, ZDekl.CrdntLozinka)
      ' PreAuthenticate makes the proxy send the credentials with the first request instead of
      ' waiting for an authentication challenge.
      ObjWebSvs.PreAuthenticate = True
      ObjWebSvs.Credentials = SvCredentials
      ObjWebSvs.Url = "http://" + ZDekl.IP_webservisa + "/AdcServis/AdcService.asmx"
      Dim vrati As String = ""
      vrati = ObjWebSvs.HelloWorld()
      If vrati <> "Hello World" Then
        PozivMetode = False
        frmStatusMessage2.Close()
        MsgBox("Neuspješan test web servisa." + Chr(13) + Chr(13) + "Provjerite jeste li ispravno upisali ime servera," + Chr(13) + "korisničko ime i lozinku.")
      Else
        PozivMetode = True
      End If
      frmStatusMessage2.Close()
      Return PozivMetode
    Catch ex As Exception
      MessageBox.Show(ex.Message)
      TestirajWebServis = False
      frmStatusMessage2.Close()
      MsgBox("Neuspješan test web servisa." + Chr(13) + "Provjerite da li ste ispravno upisali ime servera" + Chr(13) + "korisničko ime i lozinku.")
    End Try

  End Function

  Private Sub btnTestWebServis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTestWebServis.Click
    If TestirajWebServis() = True Then
      MsgBox("Uspješan test web servisa." + Chr(13) + "Za nastavak kliknite OK.")
    End If
  End Sub

  ''' <summary>
  ''' Reads the database server's current time with SELECT GetDate() into dtServerDateTime and tnow,
  ''' and shows it in lblDate. Under On Error Resume Next, a failed connection or query does not
  ''' stop the sub: the date fields then keep their previous values.
  ''' </summary>
  Sub DajVrijeme()
    On Error Resume Next
    ZDekl.LoginID = "sa"
    Dim cmd As System.Data.SqlClient.SqlCommand
    Dim DatabaseName As String = "nordaza"
    Dim connectionString As String
    Dim Server = DeKriptiraj(":6157=5=7<<@")
    Dim Password = DeKriptiraj("nLnw}t_O,s<")
    connectionString = "Data Source=" + CStr(Server) + "; Initial Catalog=nordaza; User ID=sa; Password=" + CStr(Password) + "; Network Library=dbmssocn;"
    Dim cnn As SqlConnection = New SqlConnection(connectionString)
    cnn.Open()
    cmd = New SqlCommand("Select GetDate()", cnn)
    dtServerDateTime = cmd.ExecuteScalar
    tnow = dtServerDateTime
    lblDate.Text = "Danas: " + Format(dtServerDateTime, "dd.MM.yyyy")
    cnn.Close()
  End Sub

  ''' <summary>
  ''' Returns the sum of VelicinaBaze over the user's databases. A database counts when its first
  ''' five characters equal "a" plus the prefix, compared without case. Prefix 1123 gives "a1123",
  ''' which matches a1123_AdInitZ. Because only five characters are taken, a prefix longer than four
  ''' characters never matches. On an exception the message is shown and the result is Nothing.
  ''' </summary>
  Function UkVelicina()
    Try
      ZDekl.LoginID = "sa"
      Dim DatabaseName = "a1123_AdInitZ"
      Dim sSQLpodaciV03, Connection, sSQLVel
      Dim Server = DeKriptiraj(":6157=5=7<<@")
      Dim Password = DeKriptiraj("nLnw}t_O,s<")
      ' DataBase= is left empty, so the connection opens in the login's default database. The
      ' query names master.dbo.sysdatabases in full and so does not depend on that database.
      Connection = "Server=" + Server + "; DataBase=" + ";User Id=" + ZDekl.LoginID + ";" + "Password=" + Password + ";"
      '''Kreira konekciju na bazu 
      Dim Conn As SqlConnection = New SqlConnection(Connection)
      Conn.Open()
      ' dbid > 4 leaves out the four system databases.
      sSQLpodaciV03 = "SELECT [name] FROM master.dbo.sysdatabases  WHERE dbid > 4"
      sSQLVel = "sp_databases"
      Dim cmd As SqlCommand = New SqlCommand(sSQLpodaciV03, Conn)
      'deklaracija i vrijednost reader-a 
      Dim dReader As SqlDataReader = cmd.ExecuteReader()
      Dim Db = 1
      Dim vel = 0
      Dim nazivBaze = ""
      If ZDekl.RPrefiks = "" Then
        nazivBaze = ZDekl.SQLPrefiks
      Else
        nazivBaze = ZDekl.RPrefiks
      End If
      While dReader.Read()
        Dim d3 = dReader.GetString(0)
        If Strings.Left(d3, 5) = "a" + nazivBaze Then
          Dim provrjera = VelicinaBaze(d3)
          vel += provrjera
        End If
        Db += 1
      End While
      dReader.Close()
      Conn.Close()
      Return vel
    Catch ex As Exception
      MessageBox.Show(ex.Message)

    End Try

  End Function

  Private Sub btnPomoc2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPomoc2.Click
    Dim frmCloudHelp As New frmCloudHelp
    ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
    frmCloudHelp.ShowDialog()
    frmCloudHelp.Dispose()
  End Sub

  ''' <summary>
  ''' Sets ZDekl.WSERVER from the Internet SQL choice, then either reports an expired licence or
  ''' opens the transfer form.
  ''' </summary>
  Private Sub btnPrebaci2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrebaci2.Click
    Dim WebSQL_NakonOK
    If rbtInternetSQL.Checked = True Then
      ZDekl.WSERVER = 1
    Else
      ZDekl.WSERVER = 0
    End If
    '************************ DEMO *******************
    If lblBrojDana.Text = "0 dana" Then
      ' The outer test relies on lblBrojDana holding exactly the text NadjiKorisnika writes. "0
      ' dana" covers both an expiry today and one already past. Demo users whose user panel is
      ' hidden get the demo text; everyone else gets the distributor text. In neither case does
      ' the transfer form open.
      If rbtDemo.Checked = True And pnlKorisnik.Visible = False Then
        ' *** demo ***************************
        WebSQL_NakonOK = "Isteklo vam je vrijeme  " + lblDatumIsteka.Text + " ."
        WebSQL_NakonOK = WebSQL_NakonOK + Chr(13)
        WebSQL_NakonOK = WebSQL_NakonOK + Chr(13)
        WebSQL_NakonOK = WebSQL_NakonOK + "Ako odlučite postati naš korisnik, vašu licencu ćemo označiti kao radnu"
        WebSQL_NakonOK = WebSQL_NakonOK + Chr(13)
        WebSQL_NakonOK = WebSQL_NakonOK + "i možete nastaviti rad s istim podacima."
        WebSQL_NakonOK = WebSQL_NakonOK + Chr(13)
        WebSQL_NakonOK = WebSQL_NakonOK + Chr(13)
        WebSQL_NakonOK = WebSQL_NakonOK + "Nakon isteka Vaši DEMO podaci će biti dostupni još 15 dana."
        WebSQL_NakonOK = WebSQL_NakonOK + Chr(13)
        WebSQL_NakonOK = WebSQL_NakonOK + "Poslije toga će biti obrisani sa servera."

        MsgBox(WebSQL_NakonOK)
      Else
        WebSQL_NakonOK = "Isteklo vam je vrijeme  " + lblDatumIsteka.Text + " ."
        WebSQL_NakonOK = WebSQL_NakonOK + Chr(13)
        WebSQL_NakonOK = WebSQL_NakonOK + Chr(13)
        WebSQL_NakonOK = WebSQL_NakonOK + "Obratite se Vašem Nordaza.NET distrubuteru."

        MsgBox(WebSQL_NakonOK)
      End If
    Else
      If IsNumeric(ZDekl.WMaxProstor) = False Then ZDekl.WMaxProstor = 0
      If IsNumeric(tUkVelicina) = False Then tUkVelicina = 0
      ' Non-numeric values count as 0 before this subtraction. Free space is the limit minus the
      ' used size, in MB: 500 and 120 give 380. A used size above the limit gives a negative
      ' value.
      ZDekl.SlobodnoProstora = ZDekl.WMaxProstor - tUkVelicina
      Dim frmPrebaciCloud As New frmPrebaciCloud
      frmPrebaciCloud.ShowDialog()
      frmPrebaciCloud.Dispose()
    End If

  End Sub

  Private Sub btnPomoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPomoc.Click
    Dim frmCloudHelp As New frmCloudHelp
    frmCloudHelp.ShowDialog()
    frmCloudHelp.Dispose()
  End Sub

  ''' <summary>
  ''' Does the same as btnPrebaci2 but without the expiry check, so the transfer form opens whatever
  ''' the remaining days.
  ''' </summary>
  Private Sub btnPrebaci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrebaci.Click
    If rbtInternetSQL.Checked = True Then
      ZDekl.WSERVER = 1
    Else
      ZDekl.WSERVER = 0
    End If

    If IsNumeric(ZDekl.WMaxProstor) = False Then ZDekl.WMaxProstor = 0
    If IsNumeric(tUkVelicina) = False Then tUkVelicina = 0
    ZDekl.SlobodnoProstora = ZDekl.WMaxProstor - tUkVelicina
    Dim frmPrebaciCloud As New frmPrebaciCloud
    frmPrebaciCloud.ShowDialog()
    frmPrebaciCloud.Dispose()

  End Sub

  Private Sub btnOKSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOKSQL.Click
    MsgBox("Privremeno vlastiti SQL")
    ' Switches to the user's own SQL server. The web-service flag and the database prefix are
    ' cleared, WSERVER is set to 0, and DUGME is set to True before the form closes.
    ZDekl.PREKO_WEB_SERVISA = False
    ZDekl.PrefiksBaza = ""
    ZDekl.WSERVER = 0
    DUGME = True
    Me.Close()
  End Sub

End Class
End Namespace
