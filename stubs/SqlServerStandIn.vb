' Stand-in for SQL Server, where Optima keeps its data: a DbProviderFactory, registered in App.config
' under system.data/DbProviderFactories, that hands each command to PostgreSQL through Npgsql. The
' program's SQL is T-SQL; PostgreSQL reads "convert(date, '...', 120)" with date as a column, so that
' is rewritten here, and stubs/optima.sql defines ISNULL and + joining strings.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Npgsql

Namespace SqlServerStandIn

    ''' <summary>
    ''' Only connections and commands are made here; CreateParameter, CreateDataAdapter and the rest
    ''' keep DbProviderFactory's Nothing, where SqlClientFactory returns SqlClient objects.
    ''' </summary>
    Public NotInheritable Class SqlServerFactory
        Inherits DbProviderFactory

        Public Shared ReadOnly Instance As New SqlServerFactory

        Public Overrides Function CreateConnection() As DbConnection
            Return New NpgsqlConnection
        End Function

        Public Overrides Function CreateCommand() As DbCommand
            Return New SqlServerCommand
        End Function

    End Class

    ''' <summary>An Npgsql command whose text is rewritten from T-SQL where PostgreSQL reads it otherwise.</summary>
    Public Class SqlServerCommand
        Inherits DbCommand

        Private ReadOnly Npg As New NpgsqlCommand

        Public Shared Function Tlumacz(Tekst As String) As String
            ' Only convert of a quoted literal with style 120 becomes a cast; other styles, column
            ' arguments and other T-SQL reach PostgreSQL unchanged.
            Return Regex.Replace(Tekst, "convert\s*\(\s*date\s*,\s*('[^']*')\s*,\s*120\s*\)", "cast($1 as date)", RegexOptions.IgnoreCase)
        End Function

        ''' <summary>
        ''' The getter gives back the rewritten text, unlike SqlCommand, which returns the text that
        ''' was set.
        ''' </summary>
        Public Overrides Property CommandText As String
            Get
                Return Npg.CommandText
            End Get
            Set(value As String)
                Npg.CommandText = Tlumacz(value)
            End Set
        End Property

        Public Overrides Property CommandTimeout As Integer
            Get
                Return Npg.CommandTimeout
            End Get
            Set(value As Integer)
                Npg.CommandTimeout = value
            End Set
        End Property

        Public Overrides Property CommandType As CommandType
            Get
                Return Npg.CommandType
            End Get
            Set(value As CommandType)
                Npg.CommandType = value
            End Set
        End Property

        Public Overrides Property DesignTimeVisible As Boolean
            Get
                Return Npg.DesignTimeVisible
            End Get
            Set(value As Boolean)
                Npg.DesignTimeVisible = value
            End Set
        End Property

        Public Overrides Property UpdatedRowSource As UpdateRowSource
            Get
                Return Npg.UpdatedRowSource
            End Get
            Set(value As UpdateRowSource)
                Npg.UpdatedRowSource = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return Npg.Connection
            End Get
            Set(value As DbConnection)
                Npg.Connection = value
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return Npg.Transaction
            End Get
            Set(value As DbTransaction)
                Npg.Transaction = value
            End Set
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return Npg.Parameters
            End Get
        End Property

        Public Overrides Sub Cancel()
            Npg.Cancel()
        End Sub

        Public Overrides Sub Prepare()
            Npg.Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return Npg.CreateParameter()
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return Npg.ExecuteReader(behavior)
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Return Npg.ExecuteNonQuery()
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Return Npg.ExecuteScalar()
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Npg.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
