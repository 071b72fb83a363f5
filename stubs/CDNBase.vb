' Stand-in for Optima's COM API, CDNBase: the application, its login and the session that the program's
' library calls. It works on the stand-in database that App.config's connection "Optima" names. The
' sign-in is a plain stand-in: it finds the operator and checks no password.
Imports System.Configuration
Imports System.Runtime.InteropServices
Imports Npgsql

Namespace CDNBase

    Public Class Application

        ''' <summary>Logs in as the operator with this code. The modules are taken as given.</summary>
        Public Function Login(Kod_Operatora As String, Moduly As String) As Login
            Dim Operatorzy = Baza.Czytaj("select ope_opeid from cdn.operatorzy where ope_kod = @p0", Kod_Operatora)
            If Operatorzy.Rows.Count = 0 Then Throw New InvalidOperationException("Optima nie zna operatora " & Kod_Operatora & ".")
            Return New Login(Operatorzy.Rows(0)(0))
        End Function

    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Login

        Public ReadOnly Property OperatorId As Integer
        Private Zalogowany As Boolean = True

        Public Sub New(OperatorId As Integer)
            Me.OperatorId = OperatorId
        End Sub

        Public Function CreateSession() As Sesja
            If Not Zalogowany Then Throw New InvalidOperationException("Operator wylogował się z Optimy.")
            Return New Sesja(Me)
        End Function

        Public Sub Logout()
            Zalogowany = False
        End Sub

    End Class

    Public Class Sesja

        Public ReadOnly Property Login As Login

        Public Sub New(Login As Login)
            Me.Login = Login
        End Sub

        ''' <summary>Makes the API object whose ProgId is given, as COM would.</summary>
        Public Function CreateObject(ProgId As String) As Object
            Dim Typ = GetType(Sesja).Assembly.GetTypes().First(Function(t) t.GetCustomAttributes(GetType(ProgIdAttribute), False).Cast(Of ProgIdAttribute).Any(Function(a) a.Value = ProgId))
            Return Activator.CreateInstance(Typ, Me)
        End Function

    End Class

    ''' <summary>The stand-in database, reached through Npgsql; @p0, @p1, ... take the values given.</summary>
    Friend Module Baza

        Private Function Polecenie(Sql As String, Parametry As Object()) As NpgsqlCommand
            Dim Wynik As New NpgsqlCommand(Sql, New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Optima").ConnectionString))
            For i = 0 To Parametry.Length - 1
                Wynik.Parameters.AddWithValue("p" & i, Parametry(i))
            Next
            Wynik.Connection.Open()
            Return Wynik
        End Function

        Public Function Czytaj(Sql As String, ParamArray Parametry As Object()) As DataTable
            Using Zapytanie = Polecenie(Sql, Parametry), Polaczenie = Zapytanie.Connection, Czytnik = Zapytanie.ExecuteReader()
                Dim Tabela As New DataTable
                Tabela.Load(Czytnik)
                Return Tabela
            End Using
        End Function

        Public Sub Wykonaj(Sql As String, ParamArray Parametry As Object())
            Using Zapytanie = Polecenie(Sql, Parametry), Polaczenie = Zapytanie.Connection
                Zapytanie.ExecuteNonQuery()
            End Using
        End Sub

    End Module

End Namespace
