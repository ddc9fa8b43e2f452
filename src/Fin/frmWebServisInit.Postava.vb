Option Compare Text
Imports System.IO
Imports System.Xml

Namespace Fin
Partial Public Class frmWebServisInit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates CloudIni.XML at PostavaSQLPath when it is missing, with the cloud DEMO chosen and
    ''' today as the start of the own SQL Server's trial; SSQLPostavaDodana then tells Load that
    ''' the settings are new.
    ''' </summary>
    Public Sub KreirajSQLPostavu()
        If File.Exists(PostavaSQLPath) Then Exit Sub
        Dim xmlDoc As New XmlDocument
        Dim base As XmlElement = xmlDoc.AppendChild(xmlDoc.CreateElement("Postava"))
        Dim stavke = {"lokalniSQL", "1", "demoSQL", "0", "SQLPrefiks", "", "RPrefiks", "", "SQLLoginID", "",
                      "SQLPassword", "", "SQLEmail", "", "SQLPocDat", Format(Today, "yyyy-MM-dd")}
        For i = 0 To stavke.Length - 1 Step 2
            Dim el As XmlElement = base.AppendChild(xmlDoc.CreateElement("Stavka"))
            el.SetAttribute("type", stavke(i))
            el.InnerText = stavke(i + 1)
        Next
        xmlDoc.Save(PostavaSQLPath)
        SSQLPostavaDodana = True
    End Sub

    ''' <summary>
    ''' Reads CloudIni.XML back into the form and the shared settings; the saved password is
    ''' decoded with DeKriptiraj.
    ''' </summary>
    Public Sub UcitajSQLPostavu()
        Dim xmlDoc As New XmlDocument
        xmlDoc.XmlResolver = Nothing
        xmlDoc.Load(PostavaSQLPath)
        Dim Stavka = Function(tip As String) As String
                         Dim cvor As XmlNode = xmlDoc.SelectSingleNode("//Stavka[@type='" & tip & "']")
                         Return If(cvor Is Nothing, "", cvor.InnerText)
                     End Function
        lokalniSQL = Stavka("lokalniSQL")
        demoSQL = Stavka("demoSQL")
        SQLPrefiks = Stavka("SQLPrefiks")
        RPrefiks = Stavka("RPrefiks")
        SQLLoginID = Stavka("SQLLoginID")
        SQLPassword = DeKriptiraj(Stavka("SQLPassword"))
        SQLEmail = Stavka("SQLEmail")
        SQLPocDat = Stavka("SQLPocDat")
    End Sub

    ''' <summary>
    ''' Writes one Stavka of a settings file, adding it when the file has none of that type.
    ''' </summary>
    Public Sub PromijeniStavkuSQL(ByVal putanja As String, ByVal tip As String, ByVal vrijednost As Object)
        Dim xmlDoc As New XmlDocument
        xmlDoc.XmlResolver = Nothing
        xmlDoc.Load(putanja)
        Dim base As XmlElement = xmlDoc.SelectSingleNode("//Stavka[@type='" & tip & "']")
        If base Is Nothing Then
            base = xmlDoc.SelectSingleNode("//Postava").AppendChild(xmlDoc.CreateElement("Stavka"))
            base.SetAttribute("type", tip)
        End If
        base.InnerText = CStr(vrijednost)
        xmlDoc.Save(putanja)
    End Sub

    ''' <summary>
    ''' Shows the panel of the chosen access: tPost 0 the own SQL Server (pnlSQL), otherwise the
    ''' cloud (pnlDemo3), in the same place under the choices, with the buttons below it. The
    ''' web-service controls stay hidden.
    ''' </summary>
    Public Sub PostaviSQL()
        Dim oblak As Boolean = (tPost <> 0)
        pnlSQL.Visible = Not oblak
        pnlDemo3.Visible = oblak
        Button1.Visible = oblak
        For Each k As Control In {pnlSQL0, GroupBox1, btnTestiraj, rbtPrekoWebServisa, btnTestWebServis, btnOKSQL}
            k.Visible = False
        Next
        ' Places come from the form's own controls, which the font has already scaled: the chosen
        ' panel takes GroupBox1's place, DEMO's panels sit where pnlKorisnik sits, and the window
        ' ends just past the buttons.
        pnlSQL.Location = GroupBox1.Location
        pnlDemo3.Bounds = GroupBox1.Bounds
        pnlDemo.Top = pnlKorisnik.Top - 50
        pnlDemo2.Top = pnlKorisnik.Top
        pnlDemo4.Top = pnlKorisnik.Top
        ClientSize = New Size(btnIzlaz.Right + GroupBox1.Left, btnIzlaz.Bottom + GroupBox1.Left)
    End Sub
End Class
End Namespace
