Public Class Dialog_SpaltenNamen

    Public Sub Start_Spaltenname(ByVal ColumnIndex As Integer)
        Throw New NotImplementedException("Issue 5")
    End Sub

End Class
