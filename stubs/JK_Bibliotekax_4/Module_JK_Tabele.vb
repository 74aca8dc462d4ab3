' Replacement of the maker's library JK_Bibliotekax_4: Module_JK_Tabele, the connection to Optima's
' database (here PostgreSQL, named in App.config) and the queries the program hands it in T-SQL.
Imports System.Configuration
Imports System.Text.RegularExpressions
Imports Npgsql

Public Module Module_JK_Tabele
    Public __OPT_Operator As String = ""
    Public __OPT_Haslo As String = ""
    Public __OPT_Baza As String = ""
    Private Polaczenie As String = ""

    ''' <summary>
    ''' Reads App.config and opens the connection: the form's Tag tells whether it succeeded. The other
    ''' arguments are kept for the callers; the replacement has the one database.
    ''' </summary>
    Public Sub Ustal_Connection(ByVal Forma As Form, ByVal _Komunikat As Boolean, ByVal _Bazy As String, ByVal _Optima As Boolean)
        Forma.Tag = False
        Try
            Polaczenie = ConfigurationManager.ConnectionStrings("Optima").ConnectionString
            Using c As New NpgsqlConnection(Polaczenie)
                c.Open()
            End Using
            __OPT_Operator = ConfigurationManager.AppSettings("OPT_Operator")
            __OPT_Haslo = ConfigurationManager.AppSettings("OPT_Haslo")
            __OPT_Baza = ConfigurationManager.AppSettings("OPT_Baza")
            Forma.Tag = True
        Catch ex As Exception
            MessageBox.Show("Brak połączenia z bazą danych :" & vbNewLine & ex.Message, "Błąd", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' SELECT pola FROM tabela, with WHERE and ORDER BY only when given.
    ''' </summary>
    Public Function Tabela_Select(ByVal Pola As String, ByVal Tabela As String, ByVal Warunek As String, ByVal Order_By As String, ByVal _Komunikat As Boolean, ByVal _Timeout As Integer) As DataTable
        Dim zapytanie As String = "SELECT " & Pola & " FROM " & Tabela & IIf(Warunek <> "", " WHERE " & Warunek, "") & IIf(Order_By <> "", " ORDER BY " & Order_By, "")
        Dim dt As New DataTable
        Using da As New NpgsqlDataAdapter(Na_PostgreSQL(zapytanie), Polaczenie)
            da.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Executes a statement; an empty one does nothing.
    ''' </summary>
    Public Sub Tabela_WykonajPolecenie(ByVal Polecenie As String, ByVal _Komunikat As Boolean, ByVal _Timeout As Integer)
        If Polecenie.Trim = "" Then Exit Sub
        Using c As New NpgsqlConnection(Polaczenie)
            c.Open()
            Using cmd As New NpgsqlCommand(Na_PostgreSQL(Polecenie), c)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' What PostgreSQL lacks of the given T-SQL: ISNULL(a, b) becomes COALESCE(a, b), and TOP (n) at
    ''' the start of a subquery becomes LIMIT n before the subquery's closing parenthesis.
    ''' </summary>
    Private Function Na_PostgreSQL(ByVal Zapytanie As String) As String
        Zapytanie = Regex.Replace(Zapytanie, "\bISNULL\s*\(", "COALESCE(", RegexOptions.IgnoreCase)
        Dim wzorzec As New Regex("\bTOP\s*\(\s*(\d+)\s*\)", RegexOptions.IgnoreCase)
        Dim top As Match = wzorzec.Match(Zapytanie)
        While top.Success
            Dim i As Integer = top.Index + top.Length
            Dim poziom As Integer = 0
            While i < Zapytanie.Length AndAlso (poziom > 0 OrElse Zapytanie(i) <> ")"c)
                If Zapytanie(i) = "("c Then poziom += 1
                If Zapytanie(i) = ")"c Then poziom -= 1
                i += 1
            End While
            Zapytanie = Zapytanie.Substring(0, top.Index) & Zapytanie.Substring(top.Index + top.Length, i - top.Index - top.Length) & " LIMIT " & top.Groups(1).Value & Zapytanie.Substring(i)
            top = wzorzec.Match(Zapytanie)
        End While
        Return Zapytanie
    End Function
End Module
