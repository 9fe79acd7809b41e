''' <summary>
''' Text cell of Form1's grids. As in the .NET Framework, selecting a cell of a grid that allows no
''' multiple selection makes it the current cell; the program moves to a column this way (for
''' example Alles_Durchrechnen before each DurchrechnenLV). Mono's cells leave the current cell
''' where it is, so this cell moves it.
''' </summary>
Friend Class Zelle
    Inherits DataGridViewTextBoxCell

    Private Shared Setzen As Boolean

    Public Overrides Property Selected As Boolean
        Get
            Return MyBase.Selected
        End Get
        Set(ByVal value As Boolean)
            If value AndAlso Not Setzen AndAlso DataGridView IsNot Nothing AndAlso Not DataGridView.MultiSelect AndAlso DataGridView.CurrentCell IsNot Me Then
                Setzen = True
                Try
                    DataGridView.CurrentCell = Me
                Finally
                    Setzen = False
                End Try
            End If
            MyBase.Selected = value
        End Set
    End Property

End Class
