Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' The conditions of a Retrieve: each Add is "field operator value", joined by its conjunction (AND when empty).
    ''' The values become the parameters @p0, @p1, ... of the query.
    ''' </summary>
    Public Class Criteria
        Private ReadOnly conditions As New List(Of String)
        Private ReadOnly parameterValues As New List(Of Object)

        Public Sub Clear()
            conditions.Clear()
            parameterValues.Clear()
        End Sub

        Public Sub Add(ByVal field As String, ByVal operation As String, ByVal value As Object, ByVal conjunction As String)
            Dim joiner As String = If(conditions.Count = 0, " WHERE ", " " & If(conjunction = "", "AND", conjunction) & " ")
            conditions.Add(joiner & field & " " & operation & " @p" & parameterValues.Count)
            parameterValues.Add(value)
        End Sub

        Public ReadOnly Property WhereClause As String
            Get
                Return String.Concat(conditions)
            End Get
        End Property

        Public ReadOnly Property Values As Object()
            Get
                Return parameterValues.ToArray()
            End Get
        End Property
    End Class

End Namespace
