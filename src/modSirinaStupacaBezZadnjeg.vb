Module modSirinaStupacaBezZadnjeg

    'funkcija koja vraca zbroj sirina vidljivih stupaca grida bez zadnjeg vidljivog stupca kao "Double"
    <System.Runtime.CompilerServices.Extension()>
    Public Function sirinaStupacaBezZadnjeg(ByVal dataGridView As DataGridView) As Double

        Dim sirina_stupcaBez_z As Double = 0

        For Each column As DataGridViewColumn In dataGridView.Columns
            ' Visible is checked first, so with no visible column the index lookup never runs and
            ' 0 is returned. The lookup repeats a full column pass for each visible column.
            If column.Visible = True AndAlso Not (column.Index = dataGridView.indexZadnjegVidljivogStupca) Then
                sirina_stupcaBez_z += column.Width
            End If
        Next

        Return sirina_stupcaBez_z

    End Function

End Module
