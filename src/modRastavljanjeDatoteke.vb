Module modRastavljanjeDatoteke

    ''' <summary>
    ''' Turns every indexed value line into a placeholder, then writes the coordinate list (.txt)
    ''' and the template (.dxf_radni).
    ''' </summary>
    Sub rastavljacDxfDatoteke(ByVal ulaznaDxfDatoteka As String, ByVal izlazneRadneDatoteke As String)

        'ucitavanje ulaznog DXF-a
        Dim temp_niz = System.IO.File.ReadAllLines(ulaznaDxfDatoteka, System.Text.Encoding.Default)

        'formiraje medu-niza koji ce prikazivati tekstualnu (.txt) datoteku REF_ID-ova i vrijednosti pojedinog REF_ID-a
        Dim temp_odrediste As New ArrayList

        'pohrana sadrzaja DataTable-a DataTable1 u memoriji u medu-niz temp_odrediste
        'modifikacija REF_ID koordinata x, y, z itd. u ulaznom DXF-u s #REF_ID:[identifikacijskiBroj]_[koordinata]_#
        For Each row As DataRow In DataTable1.Rows

            ' Columns 4 to 6 index the value line, so only the value is replaced and the group
            ' code line above it stays. These placeholder texts must match the ones searched in
            ' sastavljacDxfDatoteke.
            temp_niz(row(4)) = ("#REF_ID:" & row(0).ToString & "_[y]_#")    'npr "#REF_ID:1_[y]_#" 
            temp_niz(row(5)) = ("#REF_ID:" & row(0).ToString & "_[x]_#")    'npr "#REF_ID:1_[x]_#"
            temp_niz(row(6)) = ("#REF_ID:" & row(0).ToString & "_[h]_#")    'npr "#REF_ID:1_[h]_#"

            ' One line per row in REF_ID order. Assembly expects IDs to start at 1 and rise by
            ' one.
            temp_odrediste.Add(row(0).ToString + " " + row(1) + " " + row(2) + " " + row(3))

        Next

        'stvaranje radne datoteke sa REF_ID-ovima "izlazneRadneDatoteke.txt"
        'ovime se omogucuje kasnije uredjivanje te datoteke od strane korisnika
        Dim radnaDatoteka_tekstualna As New System.IO.StreamWriter(izlazneRadneDatoteke & ".txt", False, System.Text.Encoding.Default)

        ' The writer overwrites an existing .txt, so it holds only this split's lines.
        Try

            For Each redak As String In temp_odrediste

                radnaDatoteka_tekstualna.WriteLine(redak)

            Next

        Finally
            radnaDatoteka_tekstualna.Close()

        End Try

        'stvaranje radne datoteke sa REF_ID-ovima "izlazneRadneDatoteke.dxf_radni"
        'ovime se omogucuje kasnije rekonstrukcija rastavljene datoteke << sastavljenaDatoteka.dxf
        Dim radnaDatoteka_dxf_radni As New System.IO.StreamWriter(izlazneRadneDatoteke & ".dxf_radni", False, System.Text.Encoding.Default)

        ' Also overwritten: rerunning with the same name leaves one template.
        Try

            For Each redak In temp_niz
                radnaDatoteka_dxf_radni.WriteLine(redak)
            Next

        Finally
            radnaDatoteka_dxf_radni.Close()

        End Try


    End Sub


End Module
