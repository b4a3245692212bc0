Module modSastavljanjeDatoteke

    ''' <summary>
    ''' Puts list values back into the template's placeholders. List rows must carry REF_IDs 1, 2,
    ''' 3, … in order. Any other first field shows an error and writes nothing.
    ''' </summary>
    Sub sastavljacDxfDatoteke(ByVal dxf_radniDatoteka As String, ByVal lstDatoteka As String, ByVal sastavljenaDxfDatoteka As String)

        'ucitavanje DXF datoteke u memoriju << temp_niz
        Dim temp_niz = System.IO.File.ReadAllLines(dxf_radniDatoteka, System.Text.Encoding.Default)

        'temp_niz_gornja_granica << velicina <integer> niza radne datoteke
        Dim temp_niz_gornja_granica = temp_niz.GetUpperBound(0)

        'ucitavanje LST datoteke u memoriju >> lstDatoteka splitan na ";" i spremljen u drugi temp_niz << lst_temp_grupa = splitan <string> niz lst datoteke
        Dim lst_temp_grupa = From redak In System.IO.File.ReadAllLines(lstDatoteka, System.Text.Encoding.Default) Select redak.Split(";"c)

        'REF_ID << idz <long> number datoteke
        Dim idz As Long = 1

        'temp_niz_index << idx <long> broj koji predstavlja index od prvog REF_ID retka; pocetni index pretrazivanja; inicijaliziran na 0
        Dim temp_niz_index As Long = 0

        'modPublic.nastavi je boolean vrijednost koja govori programu da li da nastavi izvesti naredbu (boolean zastavica)
        modPublic.nastavi = True

        'glavna for loop petlja koja prolazi kroz REF_ID-e koji se nalaze u lstDatoteka << lst_temp_recnik
        For Each lst_temp_recnik In lst_temp_grupa

            ' AndAlso keeps the Long comparison from running on a non-numeric field. A blank line
            ' splits into one empty field, fails IsNumeric and stops assembly.
            If IsNumeric(lst_temp_recnik(0)) AndAlso lst_temp_recnik(0) = idz Then

                'druga for loop petlja koja prolazi kroz index od temp_nizova
                For idx = temp_niz_index To temp_niz_gornja_granica

                    'zamijena REF_ID-ova iz lstDatoteke sa njihovim x_[koordinata] vrijednostima
                    'idx << index pretrazivanja u temp_niz
                    If temp_niz(idx) = "#REF_ID:" & lst_temp_recnik(0) & "_[y]_#" Then
                        ' Field 1 goes to [y], field 2 to [x] and field 3 to [h], so each row
                        ' needs at least four fields.
                        temp_niz(idx) = lst_temp_recnik(1)
                    ElseIf temp_niz(idx) = "#REF_ID:" & lst_temp_recnik(0) & "_[x]_#" Then
                        temp_niz(idx) = lst_temp_recnik(2)
                    ElseIf temp_niz(idx) = "#REF_ID:" & lst_temp_recnik(0) & "_[h]_#" Then
                        temp_niz(idx) = lst_temp_recnik(3)
                        ' The next REF_ID is searched from here. This works because IDs were given
                        ' in file order and each ID's [h] is its last value line. If [h] is not
                        ' found, the whole rest of the file is scanned and the start point stays.
                        temp_niz_index = idx
                        Exit For

                    End If

                Next

            Else

                'GREŠKA
                MessageBox.Show("Greška pri sastavljanju " & sastavljenaDxfDatoteka & " datoteke!" & vbNewLine & "Pritisni OK.", formGlavna.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Stops the output file from being written.
                modPublic.nastavi = False
                Exit For

            End If

            idz += 1

        Next

        'nuzno provjeri da vrijednost << za slucaj da se ispita <boolean> vrijednost promijenila
        If modPublic.nastavi = True Then

            'stvaranje konacne DXF datoteke bez REF_ID-ova
            Dim dxfDatoteka_konacna As New System.IO.StreamWriter(sastavljenaDxfDatoteka, False, System.Text.Encoding.Default)

            ' An existing target file is overwritten with the rebuilt drawing.
            Try

                For Each redak In temp_niz

                    dxfDatoteka_konacna.WriteLine(redak)

                Next

            Finally
                dxfDatoteka_konacna.Close()

            End Try

        End If

    End Sub

End Module
