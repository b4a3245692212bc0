''' <summary>
''' Switches the main form's load, split and assemble buttons and menu items on or off together, and
''' shows a wait cursor while they are off. The split controls stay disabled whenever DataTable1 has
''' no rows, so a split cannot start before entities have been read.
''' </summary>
Module modGumbiIzbornici

    Sub ukljuciGumbeIzbornike(ByVal ukljuceno As Boolean)

        formGlavna.gumb_ucitajDxfDatoteku.Enabled = ukljuceno

        ' Example: ukljuceno = True with zero rows still leaves split disabled.
        If modPublic.DataTable1.Rows.Count <> 0 Then
            formGlavna.gumb_rastaviDxfDatoteku.Enabled = ukljuceno
        Else
            formGlavna.gumb_rastaviDxfDatoteku.Enabled = False
        End If

        formGlavna.gumb_sastaviDxfDatoteku.Enabled = ukljuceno


        formGlavna.UcitajDXFDatotekuToolStripMenuItem.Enabled = ukljuceno

        If modPublic.DataTable1.Rows.Count <> 0 Then
            formGlavna.RastaviDXFDatotekuToolStripMenuItem.Enabled = ukljuceno
        Else
            formGlavna.RastaviDXFDatotekuToolStripMenuItem.Enabled = False
        End If

        formGlavna.SastaviDXFDatotekuToolStripMenuItem.Enabled = ukljuceno

        If ukljuceno Then
            formGlavna.Cursor = Cursors.Default
            formGlavna.DataGridView1.Cursor = Cursors.Default
        Else
            formGlavna.Cursor = Cursors.WaitCursor
            formGlavna.DataGridView1.Cursor = Cursors.WaitCursor
        End If

    End Sub

End Module
