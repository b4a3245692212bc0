''' <summary>
''' Reads a DXF file as text lines, finds the ENTITIES section, and copies coordinate values from
''' each LINE, TEXT, INSERT, ATTRIB and POINT entity into modPublic's DataTable1, along with the
''' line indexes where those values sit. Each LINE yields two rows (start and end point), and each
''' other kind yields one row, numbered by the module-level ID counter. The stored indexes let
''' rastavljacDxfDatoteke overwrite exactly those lines later, so they must stay indexes into the
''' same file. Any error ends the read with a message box.
''' </summary>
Module modCitacDxfDatoteke

    ''' <summary>
    ''' Numbers rows across all entities of one read, starting at 1. It is reset to 0 when the read
    ''' ends, after an error too.
    ''' </summary>
    Private ID As Long = 0  '<long> identifikacijski broj

    ''' <summary>
    ''' Rows are appended to DataTable1 without clearing it, so two calls add both files' rows. The
    ''' last column records the entity name and the index of its marker line.
    ''' </summary>
    Sub citacDxfDatoteke(ByVal ulaznaDxfDatoteka As String)

        Try

            'brojac elemenata u nizu  << velicina <integer> niza
            Dim temp_niza = System.IO.File.ReadAllLines(ulaznaDxfDatoteka, System.Text.Encoding.Default)
            ' The stored row indexes count lines of this array, so the split step must read the
            ' file with the same encoding and line breaks to land on the same lines.
            Dim temp_niza_gornja_granica As Integer = temp_niza.GetUpperBound(0)

            'varijabla koja cita poziciju pocetka mjesta sakupljanja informacija << idt <long> index detekcije
            Dim idt As Long = 0

            For idx As Long = 3 To temp_niza_gornja_granica

                If temp_niza(idx) = "ENTITIES" AndAlso temp_niza(idx - 1) = "  2" AndAlso temp_niza(idx - 2) = "SECTION" AndAlso temp_niza(idx - 3) = "  0" Then

                    idt = idx

                    Exit For

                End If

            Next

            ' If no ENTITIES header is found, idt stays 0 and the scan covers the whole file. A
            ' keyword counts as an entity only when the line before it is the "  0" group code, so
            ' a value such as a layer named LINE (which follows code "  8") does not match.
            For idx = idt To temp_niza_gornja_granica

                'detekcija podataka linijskog entiteta << <string> tip entiteta i prikupljanje koordinata entiteta sa REF_ID-om << "ENTITY" >> REF_[koordinate]
                If temp_niza(idx) = "LINE" AndAlso temp_niza(idx - 1) = "  0" Then

                    Dim L0 As String = ""
                    Dim L1 As String = ""
                    Dim L2 As String = ""
                    Dim L3 As String = ""
                    Dim L4 As String = ""
                    Dim L5 As String = ""

                    Dim Z_L0 As Long
                    Dim Z_L1 As Long
                    Dim Z_L2 As Long
                    Dim Z_L3 As Long
                    Dim Z_L4 As Long
                    Dim Z_L5 As Long

                    'koordinate entiteta dohvacamo iz odredjenog unaprijed definiranog raspona koji odredjuje kraj LINE prikaza 
                    For zdt = idx To temp_niza_gornja_granica

                        ' Group codes 10/20/30 hold the start point and 11/21/31 the end point.
                        ' Each value sits on the line after its code, so zdt + 1 is both the value
                        ' read and the index stored. The scan does not stop at the next entity's
                        ' marker, only at " 31", so codes missing here are taken from a later
                        ' entity. Fields never set stay "" and 0.
                        If temp_niza(zdt) = " 10" Then    'start
                            L0 = temp_niza(zdt + 1)           'x1
                            Z_L0 = (zdt + 1)
                        ElseIf temp_niza(zdt) = " 20" Then
                            L1 = temp_niza(zdt + 1)           'y1
                            Z_L1 = (zdt + 1)
                        ElseIf temp_niza(zdt) = " 30" Then
                            L2 = temp_niza(zdt + 1)           'z1
                            Z_L2 = (zdt + 1)
                        ElseIf temp_niza(zdt) = " 11" Then    'end
                            L3 = temp_niza(zdt + 1)           'x2
                            Z_L3 = (zdt + 1)
                        ElseIf temp_niza(zdt) = " 21" Then
                            L4 = temp_niza(zdt + 1)           'y2
                            Z_L4 = (zdt + 1)
                        ElseIf temp_niza(zdt) = " 31" Then
                            L5 = temp_niza(zdt + 1)           'z2
                            Z_L5 = (zdt + 1)
                            ' Exiting on " 31" expects it after the other five codes; any of them
                            ' that appear later keep their defaults.
                            Exit For

                        End If

                    Next

                    'popunjavanje DataTable-a DataTable1 koji se kasnije prikazuje u DataGridView-u
                    ID += 1
                    DataTable1.Rows.Add(ID, L0, L1, L2, Z_L0, Z_L1, Z_L2, temp_niza(idx) & "_start" & " (" & idx.ToString & ")")
                    ID += 1
                    DataTable1.Rows.Add(ID, L3, L4, L5, Z_L3, Z_L4, Z_L5, temp_niza(idx) & "_end" & " (" & idx.ToString & ")")

                    'textual entitet  << <string> tip entiteta i prikupljanje koordinata entiteta
                ElseIf temp_niza(idx) = "TEXT" AndAlso temp_niza(idx - 1) = "  0" Then

                    Dim T0 As String = ""
                    Dim T1 As String = ""
                    Dim T2 As String = ""

                    Dim Z_T0 As Long
                    Dim Z_T1 As Long
                    Dim Z_T2 As Long

                    'koordinate entiteta dohvacamo iz odredjenog unaprijed definiranog raspona
                    For zdt = idx To temp_niza_gornja_granica

                        ' Same pattern for TEXT: one point from codes 10/20/30, stopping at " 30",
                        ' so each TEXT adds a single row.
                        If temp_niza(zdt) = " 10" Then    'x
                            T0 = temp_niza(zdt + 1)           'value
                            Z_T0 = (zdt + 1)
                        ElseIf temp_niza(zdt) = " 20" Then                                'y
                            T1 = temp_niza(zdt + 1)           'value
                            Z_T1 = (zdt + 1)
                        ElseIf temp_niza(zdt) = " 30" Then                                'z
                            T2 = temp_niza(zdt + 1)           'value
                            Z_T2 = (zdt + 1)
                            Exit For

                        End If

                    Next

                    'popunjavanje DataTable-a DataTable1 koji se kasnije prikazuje u DataGridView-u
                    ID += 1
                    DataTable1.Rows.Add(ID, T0, T1, T2, Z_T0, Z_T1, Z_T2, temp_niza(idx) & " (" & idx.ToString & ")")

                ElseIf temp_niza(idx) = "INSERT" AndAlso temp_niza(idx - 1) = "  0" Then

                    ' INSERT, ATTRIB and POINT repeat the TEXT logic unchanged; only the entity
                    ' name in the label column differs.
                    Dim I0 As String = ""
                    Dim I1 As String = ""
                    Dim I2 As String = ""

                    Dim Z_I0 As Long
                    Dim Z_I1 As Long
                    Dim Z_I2 As Long

                    For zdt = idx To temp_niza_gornja_granica

                        If temp_niza(zdt) = " 10" Then
                            I0 = temp_niza(zdt + 1)     'inser x
                            Z_I0 = (zdt + 1)
                        ElseIf temp_niza(zdt) = " 20" Then
                            I1 = temp_niza(zdt + 1)     'insert y
                            Z_I1 = (zdt + 1)
                        ElseIf temp_niza(zdt) = " 30" Then
                            I2 = temp_niza(zdt + 1)     'insert z
                            Z_I2 = (zdt + 1)
                            Exit For

                        End If

                    Next

                    'popunjavanje DataTable-a DataTable1 koji se kasnije prikazuje u DataGridView-u
                    ID += 1
                    DataTable1.Rows.Add(ID, I0, I1, I2, Z_I0, Z_I1, Z_I2, temp_niza(idx) & " (" & idx.ToString & ")")

                ElseIf temp_niza(idx) = "ATTRIB" AndAlso temp_niza(idx - 1) = "  0" Then

                    Dim A0 As String = ""
                    Dim A1 As String = ""
                    Dim A2 As String = ""

                    Dim Z_A0 As Long
                    Dim Z_A1 As Long
                    Dim Z_A2 As Long

                    For zdt = idx To temp_niza_gornja_granica

                        If temp_niza(zdt) = " 10" Then
                            A0 = temp_niza(zdt + 1)
                            Z_A0 = (zdt + 1)
                        ElseIf temp_niza(zdt) = " 20" Then
                            A1 = temp_niza(zdt + 1)
                            Z_A1 = (zdt + 1)
                        ElseIf temp_niza(zdt) = " 30" Then
                            A2 = temp_niza(zdt + 1)
                            Z_A2 = (zdt + 1)
                            Exit For

                        End If

                    Next

                    'popunjavanje DataTable-a DataTable1 koji se kasnije prikazuje u DataGridView-u
                    ID += 1
                    DataTable1.Rows.Add(ID, A0, A1, A2, Z_A0, Z_A1, Z_A2, temp_niza(idx) & " (" & idx.ToString & ")")

                ElseIf temp_niza(idx) = "POINT" AndAlso temp_niza(idx - 1) = "  0" Then

                    Dim P0 As String = ""
                    Dim P1 As String = ""
                    Dim P2 As String = ""

                    Dim Z_P0 As Long
                    Dim Z_P1 As Long
                    Dim Z_P2 As Long

                    For zdt = idx To temp_niza_gornja_granica

                        If temp_niza(zdt) = " 10" Then
                            P0 = temp_niza(zdt + 1)
                            Z_P0 = (zdt + 1)
                        ElseIf temp_niza(zdt) = " 20" Then
                            P1 = temp_niza(zdt + 1)
                            Z_P1 = (zdt + 1)
                        ElseIf temp_niza(zdt) = " 30" Then
                            P2 = temp_niza(zdt + 1)
                            Z_P2 = (zdt + 1)
                            Exit For

                        End If

                    Next

                    'popunjavanje DataTable-a DataTable1 koji se kasnije prikazuje u DataGridView-u
                    ID += 1
                    DataTable1.Rows.Add(ID, P0, P1, P2, Z_P0, Z_P1, Z_P2, temp_niza(idx) & " (" & idx.ToString & ")")

                ElseIf temp_niza(idx) = "ENDSEC" AndAlso temp_niza(idx - 1) = "  0" Then

                    ' ENDSEC with its "  0" code closes the entities section, so nothing after it
                    ' is read.
                    Exit For

                End If

            Next

        Catch

            ' Any exception lands here, such as a missing file, or a code on the last line whose
            ' value index runs past the end. Rows added before the error stay in DataTable1.
            MessageBox.Show("Greška pri čitanju " & ulaznaDxfDatoteka & " datoteke!" & vbNewLine & "Pritisni OK.", formGlavna.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally

            'return: identifikacijski broj nazad na nulu
            ID = 0

        End Try

    End Sub

End Module
