Imports System.Configuration
Imports System.Data.Common
Imports Cylaza.Sysatro.CAS.Domain

Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' Runs the BLLs' queries through ADO.NET, with the provider and connection string of the
    ''' "LaundryDb" connection string in web.config.
    ''' </summary>
    Friend NotInheritable Class DataAccess

        ''' <summary>
        ''' Values fill @p0, @p1 ... in order; a criteria appends its WHERE clause to the sql.
        ''' </summary>
        Friend Shared Function GetDataTable(ByVal sql As String, ByVal criteria As Criteria, ByVal ParamArray values As Object()) As DataTable
            Dim setting As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("LaundryDb")
            Dim factory As DbProviderFactory = DbProviderFactories.GetFactory(setting.ProviderName)
            Using connection As DbConnection = factory.CreateConnection()
                connection.ConnectionString = setting.ConnectionString
                Dim command As DbCommand = connection.CreateCommand()
                For i As Integer = 0 To values.Length - 1
                    Dim parameter As DbParameter = command.CreateParameter()
                    parameter.ParameterName = "@p" & i
                    parameter.Value = If(values(i), DBNull.Value)
                    command.Parameters.Add(parameter)
                Next
                command.CommandText = sql & If(criteria Is Nothing, "", criteria.ToWhereClause(command))
                Dim adapter As DbDataAdapter = factory.CreateDataAdapter()
                adapter.SelectCommand = command
                Dim table As New DataTable
                adapter.Fill(table)
                Return table
            End Using
        End Function

    End Class

End Namespace
