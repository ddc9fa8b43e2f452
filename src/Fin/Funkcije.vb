Imports System.Data.SqlClient
Imports System.Text
Imports Microsoft.Win32

Namespace Fin
''' <summary>
''' Functions shared by the dialogs: the program's own reversible encoding of what it stores,
''' the activation numbers, the registry values, cloud database look-ups and translation.
''' </summary>
Public Module Funkcije
    Private Const KljucRegistra As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Nordaza"

    ''' <summary>
    ''' Encodes a text for storing: each UTF-8 byte is mixed with its position, then written as
    ''' Base64. DeKriptiraj reverses it.
    ''' </summary>
    Public Function Kriptiraj(ByVal tekst) As String
        Return Convert.ToBase64String(Pomijesaj(Encoding.UTF8.GetBytes(CStr(tekst))))
    End Function

    ''' <summary>
    ''' Reverses Kriptiraj; a text that Kriptiraj did not make gives an empty string.
    ''' </summary>
    Public Function DeKriptiraj(ByVal tekst) As String
        Try
            Return Encoding.UTF8.GetString(Pomijesaj(Convert.FromBase64String(CStr(tekst))))
        Catch ex As FormatException
            Return ""
        End Try
    End Function

    Private Function Pomijesaj(ByVal bajtovi As Byte()) As Byte()
        For i = 0 To bajtovi.Length - 1
            bajtovi(i) = bajtovi(i) Xor CByte((i * 37 + 101) Mod 256)
        Next
        Return bajtovi
    End Function

    ''' <summary>
    ''' This computer's number: eight digits worked out from the computer's name.
    ''' </summary>
    Public Function izracunajInterakt() As String
        Dim broj As Long = 17
        For Each c In Environment.MachineName.ToUpperInvariant()
            broj = (broj * 131 + AscW(c)) Mod 99999989
        Next
        Return broj.ToString("00000000")
    End Function

    ''' <summary>
    ''' The activation code of a computer number.
    ''' </summary>
    Public Function izraccode(ByVal kod) As String
        Dim broj As Long = 7919
        For Each c In CStr(kod)
            broj = (broj * 257 + AscW(c) * 61 + 13) Mod 999999937
        Next
        Return broj.ToString("000000000")
    End Function

    ''' <summary>
    ''' The activation code that frmAktiviranje stored in the registry, or "" when none is.
    ''' </summary>
    Public Function ProcitajInterakt() As String
        Return DeKriptiraj(Registry.GetValue(KljucRegistra, "Interakt", ""))
    End Function

    ''' <summary>
    ''' Reads the number of the own SQL Server's users, stored beside the activation, into
    ''' TBrojKrsnk; 0 when none is stored.
    ''' </summary>
    Public Sub ProcitajInterxp()
        TBrojKrsnk = Val(DeKriptiraj(Registry.GetValue(KljucRegistra, "Interxp", "")))
    End Sub

    ''' <summary>
    ''' True when the database exists on the server named by ImeServera, LoginID and Password.
    ''' </summary>
    Public Function BazaPostoji(ByVal ImeBaze) As Boolean
        Dim veza = "Server=" & ImeServera & "; DataBase=;User Id=" & LoginID & ";Password=" & Password & ";"
        Return New DataAccessLayer.DataAccess().BazaPostojiLok(ImeBaze, veza) > 1
    End Function

    ''' <summary>
    ''' The size in MB of a database on the cloud server, 0 when it cannot be read.
    ''' </summary>
    Public Function VelicinaBaze(ByVal ImeBaze) As Integer
        Try
            Dim veza = "Server=" & DeKriptiraj(":6157=5=7<<@") & "; DataBase=;User Id=sa;Password=" & DeKriptiraj("nLnw}t_O,s<") & ";"
            Using conn As New SqlConnection(veza), cmd As New SqlCommand("SELECT SUM(size)*8/1024 FROM sys.master_files WHERE DB_NAME(database_id) = @ImeBaze", conn)
                cmd.Parameters.AddWithValue("@ImeBaze", CStr(ImeBaze))
                conn.Open()
                Return Val(cmd.ExecuteScalar())
            End Using
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Translates the texts of a form and its controls for the language; the texts are written
    ''' in Croatian, language 0, which the program carries alone.
    ''' </summary>
    Public Sub Prevedi(ByVal kontrola As Control, ByVal vrsta As Integer, ByVal jezik As Integer)
        kontrola.Text = prc(kontrola.Text)
        For Each k As Control In kontrola.Controls
            Prevedi(k, vrsta, jezik)
        Next
    End Sub

    ''' <summary>
    ''' A phrase in the language JEZIK: the Croatian text itself.
    ''' </summary>
    Public Function prc(ByVal tekst As String) As String
        Return tekst
    End Function

    ''' <summary>
    ''' Places the image of every button that has one after its text.
    ''' </summary>
    Public Sub SrediDugmadImages(ByVal kontrola As Control)
        For Each k As Control In kontrola.Controls
            If TypeOf k Is ButtonBase AndAlso DirectCast(k, ButtonBase).Image IsNot Nothing Then
                DirectCast(k, ButtonBase).TextImageRelation = TextImageRelation.TextBeforeImage
            End If
            SrediDugmadImages(k)
        Next
    End Sub
End Module
End Namespace
