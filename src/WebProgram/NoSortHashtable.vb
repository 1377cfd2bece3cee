Namespace WebProgram
''' <summary>
''' A Hashtable whose Keys come back in the order they were added, so the station box lists the
''' stations as initialHashTable adds them.
''' </summary>
Class NoSortHashtable
    Inherits Hashtable
    Private keyList As New ArrayList()

    Public Overrides Sub Add(ByVal key As Object, ByVal value As Object)
        MyBase.Add(key, value)
        keyList.Add(key)
    End Sub

    Public Overrides Sub Remove(ByVal key As Object)
        MyBase.Remove(key)
        keyList.Remove(key)
    End Sub

    Public Overrides ReadOnly Property Keys() As ICollection
        Get
            Return ArrayList.ReadOnly(keyList)
        End Get
    End Property
End Class
End Namespace
