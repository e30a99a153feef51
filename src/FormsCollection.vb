''' <summary>
''' Holds one shared list of forms that callers add to, remove from, index and walk with For Each.
''' </summary>
Module FormsCollection
    Public Forms As New FormsCollectionClass
End Module


Class FormsCollectionClass
    Implements Collections.IEnumerable

    Dim c As New Collection

    Sub Add(ByVal f As Form)
        c.Add(f)
    End Sub

    Sub Remove(ByVal f As Form)
        Dim i As Integer
        For i = 1 To c.Count
            ' Matches by reference and removes only the first match. A form that is not in the
            ' list is ignored.
            If f Is c.Item(i) Then
                c.Remove(i)
                Exit For
            End If
        Next
    End Sub

    Default ReadOnly Property Item(ByVal index As Object) As Form
        Get
            ' The index goes straight to Collection.Item, so positions start at 1.
            Return CType(c.Item(index), Form)
        End Get
    End Property

    Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return c.GetEnumerator
    End Function
End Class
