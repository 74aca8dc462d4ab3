' Plain stand-in of Optima: its database, the replacement database that App.config names.
Imports System.Configuration
Imports Npgsql

Friend Module Baza
    Function Otworz() As NpgsqlConnection
        Dim c As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Optima").ConnectionString)
        c.Open()
        Return c
    End Function

    ''' <summary>
    ''' The first value a statement returns, with its values handed on as parameters $1, $2, ...
    ''' </summary>
    Function Wartosc(ByVal c As NpgsqlConnection, ByVal Polecenie As String, ParamArray Wartosci() As Object) As Object
        Using cmd As New NpgsqlCommand(Polecenie, c)
            For Each w As Object In Wartosci
                cmd.Parameters.Add(New NpgsqlParameter With {.Value = IIf(w Is Nothing, DBNull.Value, w)})
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Function Znajdz(ByVal Zapytanie As String, ByVal Blad As String) As Integer
        Using c As NpgsqlConnection = Otworz()
            Dim id As Object = Wartosc(c, Zapytanie)
            If id Is Nothing Then Throw New Exception(Blad)
            Return id
        End Using
    End Function
End Module
