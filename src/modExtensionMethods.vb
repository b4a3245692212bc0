Module modExtensionMethods

    'funkcija koja vraca broj vidljivih stupaca grida
    <System.Runtime.CompilerServices.Extension()>
    Public Function brojVidljivihStupaca(ByVal dataGridView As DataGridView) As Integer

        ' Counts only columns whose Visible is True.
        Return dataGridView.Columns.OfType(Of DataGridViewColumn).Where(Function(column) column.Visible).Count()

    End Function

    'funkcija koja vraca index zadnjeg vidljivog stupca grida
    <System.Runtime.CompilerServices.Extension()>
    Public Function indexZadnjegVidljivogStupca(ByVal dataGridView As DataGridView) As Integer

        ' Max throws InvalidOperationException when no column is visible.
        Return dataGridView.Columns.OfType(Of DataGridViewColumn).Where(Function(column) column.Visible).Max(Function(column) column.Index)

    End Function

End Module
