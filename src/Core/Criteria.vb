Imports System.Collections.Generic
Imports System.Data

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Search conditions, each a field, an operator (=, LIKE or IN), a value and the conjunction
    ''' (AND, OR) that joins it to the conditions before it.
    ''' </summary>
    Public Class Criteria
        Private ReadOnly _items As New List(Of Object())

        Public Sub Clear()
            _items.Clear()
        End Sub

        Public Sub Add(ByVal sField As String, ByVal sOperator As String, ByVal oValue As Object, ByVal sConjunction As String)
            _items.Add(New Object() {sField, sOperator, oValue, sConjunction})
        End Sub

        ''' <summary>
        ''' The conditions as SQL for a WHERE clause, "1 = 1" when there are none. Every value goes into
        ''' cmd as a parameter: LIKE finds the text anywhere in the field, and IN takes a
        ''' comma-separated list, e.g. "NS01,NS02".
        ''' </summary>
        Public Function ToSql(ByVal cmd As IDbCommand) As String
            Dim sql As String = ""
            For Each item As Object() In _items
                Dim condition As String
                Select Case item(1)
                    Case "LIKE"
                        condition = item(0) & " LIKE " & AddParameter(cmd, "%" & item(2) & "%")
                    Case "IN"
                        Dim names As New List(Of String)
                        For Each sValue As String In item(2).ToString.Split(","c)
                            names.Add(AddParameter(cmd, sValue.Trim))
                        Next
                        condition = item(0) & " IN (" & String.Join(", ", names) & ")"
                    Case Else
                        condition = item(0) & " " & item(1) & " " & AddParameter(cmd, item(2))
                End Select
                sql &= If(sql = "", "", " " & item(3) & " ") & condition
            Next
            Return If(sql = "", "1 = 1", sql)
        End Function

        Private Function AddParameter(ByVal cmd As IDbCommand, ByVal oValue As Object) As String
            Dim parameter As IDbDataParameter = cmd.CreateParameter()
            parameter.ParameterName = "@p" & cmd.Parameters.Count
            parameter.Value = oValue
            cmd.Parameters.Add(parameter)
            Return parameter.ParameterName
        End Function
    End Class
End Namespace
