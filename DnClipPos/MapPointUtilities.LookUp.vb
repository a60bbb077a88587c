Partial Module MapPointUtilities

    ''' <summary>
    ''' The value stored under strKey, or strDefault when the collection has no such key. Keys
    ''' don't heed case, so "dd" finds Dd.
    ''' </summary>
    Private Function strLookUp(ByVal col As Collection, ByVal strKey As String, ByVal strDefault As String) As String
        If col.Contains(strKey) Then Return CStr(col(strKey))
        Return strDefault
    End Function

    Private Function dblLookUp(ByVal col As Collection, ByVal strKey As String, ByVal dblDefault As Double) As Double
        If col.Contains(strKey) Then Return CDbl(col(strKey))
        Return dblDefault
    End Function

End Module
