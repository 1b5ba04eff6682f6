''' <summary>
''' Orders the TM and glossary keys the way Search_Binary's Compare_First_15 compares them:
''' String.Compare with case ignored, ascending, so Nothing (the unused slot 0) comes first.
''' </summary>
Public Class myReverserClass
    Implements IComparer

    Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Return String.Compare(DirectCast(x, String), DirectCast(y, String), True)
    End Function

End Class
