Imports System.Data.Common

Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>
    ''' Conditions that a BLL turns into a WHERE clause. Field and operator come from code; every
    ''' value goes into the command as a parameter.
    ''' </summary>
    Public Class Criteria
        Private ReadOnly _conditions As New List(Of String())

        Public Sub Clear()
            _conditions.Clear()
        End Sub

        ''' <param name="conjunction">AND or OR before this condition; blank means AND.</param>
        Public Sub Add(ByVal field As String, ByVal [operator] As String, ByVal value As String, ByVal conjunction As String)
            _conditions.Add(New String() {field, [operator], value, If(String.IsNullOrWhiteSpace(conjunction), "AND", conjunction)})
        End Sub

        ''' <summary>
        ''' Returns " WHERE a = @c0 AND b = @c1" with the values added to the command, or "" when
        ''' there are no conditions.
        ''' </summary>
        Public Function ToWhereClause(ByVal command As DbCommand) As String
            Dim sql As New System.Text.StringBuilder
            For i As Integer = 0 To _conditions.Count - 1
                Dim condition As String() = _conditions(i)
                sql.Append(If(i = 0, " WHERE ", " " & condition(3) & " "))
                sql.Append(condition(0) & " " & condition(1) & " @c" & i)
                Dim parameter As DbParameter = command.CreateParameter()
                parameter.ParameterName = "@c" & i
                parameter.Value = condition(2)
                command.Parameters.Add(parameter)
            Next
            Return sql.ToString()
        End Function
    End Class

End Namespace
