Imports System.Collections

''' <summary>
''' Orders FileInfo objects by creation time, so an ascending sort puts the oldest file first.
''' </summary>
Friend Class infoComparer
   Implements IComparer

   Function Compare(ByVal info1 As Object, ByVal info2 As Object) As Integer _
           Implements System.Collections.IComparer.Compare
      ' Non-FileInfo arguments throw InvalidCastException; Nothing throws NullReferenceException
      ' at CreationTime.
      Dim info1_ = CType(info1, IO.FileInfo)
      Dim info2_ = CType(info2, IO.FileInfo)
      Return Date.Compare(info1_.CreationTime, info2_.CreationTime)
   End Function

End Class
