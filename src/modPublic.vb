Module modPublic
    ''' <summary>
    ''' Rows are added with eight values in this order: REF_ID, three coordinate texts, the
    ''' zero-based file line indices of those three values, and a label.
    ''' </summary>
    Public DataTable1 As New DataTable  'glavna tablica sa REF_ID; x; y; z vrijednostima; a kojima se prikazuje DataGridView
    ''' <summary>
    ''' Set to False when assembly finds a list row out of order.
    ''' </summary>
    Public nastavi As Boolean = True    'boolean vrijednost koja govori programu da li da nastavi izvesti naredbu (boolean zastavica)
End Module
