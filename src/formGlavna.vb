Imports System.ComponentModel

Public Class formGlavna
    Private BindingSource1 As BindingSource
    Private ulaznaDxfDatoteka As String
    Private izlazneRadneDatoteke As String 'naziv kombinirane datoteke sa jednim tekstom podataka i drugim geometrijskih podataka
    Private dxf_radniDatoteka As String 'naziv kombinirane datoteke sa jednim tekstom podataka i drugim geometrijskih podataka
    Private lstDatoteka As String
    Private sastavljenaDxfDatoteka As String
    Private stopWatch_ucitavanje As New Stopwatch
    Private stopWatch_rastavljanje As New Stopwatch
    Private stopWatch_sastavljanje As New Stopwatch
    Private pocetnaSirinaDataGridView1 As Integer
    Private pocetnaSirinaDataGridViewStupca As Integer
Private Sub formGlavna_Load() Handles MyBase.Load
        ukljuciGumbeIzbornike(True)

        Me.Width = 800
        ' 9 * 800 / 16 = 450, giving a 16:9 window; this size then becomes the minimum.
        Me.Height = 9 * Me.Width / 16
        Me.MinimumSize = New Size(Me.Width, Me.Height)

        'postaviti title u formi
        Me.Text = Me.ProductName & " v" & Me.ProductVersion

        'postavke DataGridView
        With DataGridView1
            'vidljivost gridlina
            .GridColor = SystemColors.Control
            .AllowUserToResizeRows = False
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .ReadOnly = True
            'postavke redova
            With .RowTemplate
                .DefaultCellStyle.BackColor = SystemColors.Window
                .DefaultCellStyle.ForeColor = SystemColors.ControlText
                .DefaultCellStyle.SelectionBackColor = SystemColors.Highlight
                .DefaultCellStyle.SelectionForeColor = SystemColors.HighlightText
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                'podesi visinu reda
                .Height = 18
            End With
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .ShowCellToolTips = False

            'postavke u Data Grid View 1
            .RowHeadersVisible = False

            'postavke pozicije i velicine
            .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Right
            .Location = New Point(12, 75)
            ' Leaves the same 12-pixel margin (Location.X) on the left and right inside the window
            ' frame.
            .Width = Me.Width - 2 * SystemInformation.FrameBorderSize.Width - 2 * .Location.X
            ' The bottom margin reuses Location.X, so the grid ends 12 pixels above the bottom
            ' edge, below the 75-pixel top offset for the menu and toolbar.
            .Height = Me.Height - SystemInformation.CaptionHeight - 2 * SystemInformation.FrameBorderSize.Height - .Location.X - .Location.Y
        End With

        ' Taken once, after the grid is fitted to the 800-pixel form and before any user resize,
        ' so every load splits the columns from the same width.
        pocetnaSirinaDataGridView1 = DataGridView1.Width


        'Definiranje stupaca Data Grid View-a 1
        'definiraj strukturu tablice sa tipom podatka u stupcu
        DataTable1.Columns.Add("ID", GetType(Long))
        ' Coordinates are kept as text, so sorting these columns in the grid compares strings, not
        ' numbers.
        DataTable1.Columns.Add("y", GetType(String)) 'realni brojevi na odvojeni stupac podataka
        DataTable1.Columns.Add("x", GetType(String))
        DataTable1.Columns.Add("h", GetType(String))
        DataTable1.Columns.Add("DXF_y_redak", GetType(Long))
        DataTable1.Columns.Add("DXF_x_redak", GetType(Long))
        DataTable1.Columns.Add("DXF_h_redak", GetType(Long))
        DataTable1.Columns.Add("Info", GetType(String))
    End Sub

    Private Sub gumb_ucitajDxfDatoteku_Click(sender As System.Object, e As System.EventArgs) Handles gumb_ucitajDxfDatoteku.Click
        'dohvat imena datoteke uz provjeru
        Dim dijalogckiOkvirDXF As New OpenFileDialog()
        dijalogckiOkvirDXF.Filter = "DXF datoteka (*.dxf)|*.dxf"
        dijalogckiOkvirDXF.RestoreDirectory = False 'False -> vraća se na zadnji direktorij s kojeg je ucitana datoteka
        If dijalogckiOkvirDXF.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Buttons and menus stay disabled until a RunWorkerCompleted handler passes True
            ' again, so every path that does not start a worker must pass True itself.
            ukljuciGumbeIzbornike(False)

            'sortiraj tabelu podataka zbog prikaza
            DataTable1.DefaultView.Sort = String.Empty
            'PRVO BRISANJE TABLICE!
            DataTable1.Clear()
            ' The grid stays detached while the worker runs off the UI thread; it is bound again
            ' only in RunWorkerCompleted.
            DataGridView1.DataSource = Nothing

            ulaznaDxfDatoteka = dijalogckiOkvirDXF.FileName

            If BackgroundWorker1.IsBusy <> True Then
                ' Start the asynchronous operation.
                BackgroundWorker1.RunWorkerAsync()
            End If

            'start stopewatch 'ucitavanje
            stopWatch_ucitavanje.Reset()
            ' RunWorkerCompleted is raised on the UI thread, so it cannot run before this handler
            ' returns, and the stopwatch is always started before it is read.
            stopWatch_ucitavanje.Start()
        End If
    End Sub

    ''' <summary>
    ''' Runs on a pool thread and reads ulaznaDxfDatoteka, which the click handler sets before
    ''' starting the worker.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, _
            ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        'rutina koja se koristi za čitanje podataka iz ulazne dxf datoteke
        Call citacDxfDatoteke(ulaznaDxfDatoteka)

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, _
            e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        ' Choose what to do after the background operation completes.
        'rutina koja omogućava da se podaci vide u Data Grid View 1
        ukljuciGumbeIzbornike(True)

        BindingSource1 = New BindingSource

        BindingSource1.DataSource = DataTable1
        DataGridView1.DataSource = BindingSource1

        'sakrivanje stupaca
        DataGridView1.Columns(4).Visible = False '"DXF_y_redak"
        DataGridView1.Columns(5).Visible = False '"DXF_x_redak"
        DataGridView1.Columns(6).Visible = False '"DXF_h_redak"

        'postavljanje širine grida
        pocetnaSirinaDataGridViewStupca = pocetnaSirinaDataGridView1 / brojVidljivihStupaca(DataGridView1)
        ' Hidden columns get this width as well; only the visible ones take space in the grid.
        For Each stupac As System.Windows.Forms.DataGridViewColumn In DataGridView1.Columns
            stupac.Width = pocetnaSirinaDataGridViewStupca
        Next
        prilagodbaSirineZadnjegVidljivogStupca()

        'stop stopewatch 'ucitavanje and display time
        Dim ts As TimeSpan = stopWatch_ucitavanje.Elapsed
        ' Whole days of the span are not added. Milliseconds are rounded to two decimals, e.g. 1
        ' min 5 s 678 ms gives 60 + 5 + 0.68 = 65.68.
        Dim ukupnoVrijeme As Double = ts.Hours * 3600 + ts.Minutes * 60 + ts.Seconds + Math.Round(ts.Milliseconds / 1000, 2)
        MessageBox.Show("Učitavanje DXF datoteke završeno." & vbNewLine & _
            "Vrijeme učitavanja: " & ukupnoVrijeme.ToString("0.00") & " s" & vbNewLine & _
            "Broj pronađenih koordinata: " & DataTable1.Rows.Count.ToString, _
            "Učitavanje DXF datoteke", _
            MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub gumb_rastaviDxfDatoteku_Click(sender As System.Object, e As System.EventArgs) Handles gumb_rastaviDxfDatoteku.Click

            'rutina koja omogućava kreiranje izlaznih datoteka

            'dohvat imena datoteke uz provjeru
            Dim dijalogckiOkvirRadneDatoteke As New SaveFileDialog()
            dijalogckiOkvirRadneDatoteke.Filter = "Predefinirano (*.txt  +  *.dxf_radni)|*.*"
            dijalogckiOkvirRadneDatoteke.RestoreDirectory = False 'False -> vraća se na zadnji direktorij s kojeg je ucitana datoteka
            ' The chosen name is a base name to which .txt and .dxf_radni are appended, so the
            ' dialog could only check the typed name. The check for both files is done below.
            dijalogckiOkvirRadneDatoteke.OverwritePrompt = False 'False -> ne provjerava se prilikom spremanja datoteka (zbog oba imena datoteka)
            If dijalogckiOkvirRadneDatoteke.ShowDialog = Windows.Forms.DialogResult.OK Then
                ukljuciGumbeIzbornike(False)

                izlazneRadneDatoteke = dijalogckiOkvirRadneDatoteke.FileName

                'obriši postojeće datoteke
                If System.IO.File.Exists(izlazneRadneDatoteke & ".txt") = True Or _
                    System.IO.File.Exists(izlazneRadneDatoteke & ".dxf_radni") = True Then
                    Dim result As DialogResult = MessageBox.Show("File " & System.IO.Path.GetFullPath(izlazneRadneDatoteke) & ".txt (or " & System.IO.Path.GetFileName(izlazneRadneDatoteke) & ".dxf_radni) already exists." & vbNewLine & _
                       "Do you want to replace it?", "Save As", _
                       MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                    If result = DialogResult.Yes Then

                        'obriši txt datoteku ali samo ako NIJE read only attribut
                        Dim infoFileAttributes As System.IO.FileAttributes = My.Computer.FileSystem.GetFileInfo(izlazneRadneDatoteke & ".txt").Attributes
                        Dim infoFileAttributes_dxf_radniDatoteka As System.IO.FileAttributes = My.Computer.FileSystem.GetFileInfo(izlazneRadneDatoteke & ".dxf_radni").Attributes
                        ' File.Exists is joined with a bitwise And. True converts to -1 with every
                        ' bit set, so the attribute bits pass through, and False gives 0. A file
                        ' that does not exist therefore never counts as read-only.
                        If (System.IO.File.Exists(izlazneRadneDatoteke & ".txt") And (infoFileAttributes And _
                           IO.FileAttributes.ReadOnly)) > 0 Or _
                           (System.IO.File.Exists(izlazneRadneDatoteke & ".dxf_radni") And (infoFileAttributes_dxf_radniDatoteka And _
                           IO.FileAttributes.ReadOnly)) > 0 Then 'if results to 1, then file is readonly
                            MessageBox.Show("Datoteka " & System.IO.Path.GetFileName(izlazneRadneDatoteke) & ".txt ili " & System.IO.Path.GetFileName(izlazneRadneDatoteke) & ".dxf_radni je Read-Only!" & vbNewLine & _
                                            "Odaberi drugi naziv za pohranu.", "Pohrana datoteka", _
                                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            ukljuciGumbeIzbornike(True)
                        Else
                            ' File.Delete does not throw when the file is absent, so both names
                            ' can be deleted when only one of them exists.
                            System.IO.File.Delete(izlazneRadneDatoteke & ".txt")
                            System.IO.File.Delete(izlazneRadneDatoteke & ".dxf_radni")

                            'pokreni rutinu
                            If BackgroundWorker2.IsBusy <> True Then
                                ' Start the asynchronous operation.
                                BackgroundWorker2.RunWorkerAsync()
                            End If
                        End If
                    Else
                        ukljuciGumbeIzbornike(True)
                    End If
                Else
                    'pokreni rutinu
                    If BackgroundWorker2.IsBusy <> True Then
                        ' Start the asynchronous operation.
                        BackgroundWorker2.RunWorkerAsync()
                    End If
                End If

                'start stopewatch 'rastavljanje
                stopWatch_rastavljanje.Reset()
                stopWatch_rastavljanje.Start()

            End If
    End Sub

    ''' <summary>
    ''' Splits the file picked in the last load; this command asks only for the output base name.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, _
     ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        'rutina koja se koristi za rastavljanje dxf datoteke
        Call rastavljacDxfDatoteke(ulaznaDxfDatoteka, izlazneRadneDatoteke)
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As Object, _
                e As RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted

        ' Choose what to do after the background operation completes.
        ukljuciGumbeIzbornike(True)

        ' rastavljacDxfDatoteke catches nothing, so a failed read or write arrives in e.Error.
        If e.Error IsNot Nothing Then
            MessageBox.Show("Greška pri rastavljanju " & ulaznaDxfDatoteka & " datoteke!" & vbNewLine & "Pritisni OK.", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        'stop stopewatch 'rastavljanje and display time
        Dim ts As TimeSpan = stopWatch_rastavljanje.Elapsed
        Dim ukupnoVrijeme As Double = ts.Hours * 3600 + ts.Minutes * 60 + ts.Seconds + Math.Round(ts.Milliseconds / 1000, 2)
        MessageBox.Show("Rastavljanje DXF datoteke završeno." & vbNewLine & _
            "Vrijeme rastavljanja: " & ukupnoVrijeme.ToString("0.00") & " s", _
            "Rastavljanje DXF datoteke", _
            MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub gumb_sastaviDxfDatoteku_Click(sender As System.Object, e As System.EventArgs) Handles gumb_sastaviDxfDatoteku.Click

            'dohvat imena datoteke uz provjeru
            Dim dijalogckiOkvirDxfRadni As New OpenFileDialog()
            dijalogckiOkvirDxfRadni.Filter = "DXF radna datoteka (*.dxf_radni)|*.dxf_radni"
            dijalogckiOkvirDxfRadni.RestoreDirectory = False 'False -> vraća se na zadnji direktorij s kojeg je ucitana datoteka

            'dohvat imena datoteke uz provjeru
            Dim dijalogckiOkvirLst As New OpenFileDialog()
            dijalogckiOkvirLst.Filter = "LST datoteka (*.lst)|*.lst|Sve datoteke (*.*)|*.*"
            dijalogckiOkvirLst.FilterIndex = 1
            dijalogckiOkvirLst.RestoreDirectory = False 'False -> vraća se na zadnji direktorij s kojeg je ucitana datoteka


            'dohvat imena datoteke uz provjeru
            Dim dijalogckiOkvirSastavljenaDxf As New SaveFileDialog()
            dijalogckiOkvirSastavljenaDxf.Filter = "DXF datoteka (*.dxf)|*.dxf"
            dijalogckiOkvirSastavljenaDxf.RestoreDirectory = False 'False -> vraća se na zadnji direktorij s kojeg je ucitana datoteka

            ' AndAlso stops at the first cancelled dialog, so the later dialogs are not shown.
            If dijalogckiOkvirDxfRadni.ShowDialog = Windows.Forms.DialogResult.OK AndAlso _
                dijalogckiOkvirLst.ShowDialog = Windows.Forms.DialogResult.OK AndAlso _
                dijalogckiOkvirSastavljenaDxf.ShowDialog = Windows.Forms.DialogResult.OK _
                Then
                ukljuciGumbeIzbornike(False)

                dxf_radniDatoteka = dijalogckiOkvirDxfRadni.FileName
                lstDatoteka = dijalogckiOkvirLst.FileName
                sastavljenaDxfDatoteka = dijalogckiOkvirSastavljenaDxf.FileName

                'obriši postojeće datoteke
                If System.IO.File.Exists(sastavljenaDxfDatoteka) = True Then

                    'obriši datoteku ali samo ako NIJE read only attribut
                    Dim infoFileAttributes As System.IO.FileAttributes = My.Computer.FileSystem.GetFileInfo(sastavljenaDxfDatoteka).Attributes
                    If (infoFileAttributes And IO.FileAttributes.ReadOnly) > 0 Then
                        MessageBox.Show("Odabrana DXF datoteka je Read-Only!" & vbNewLine & _
                                        "Odaberi drugi naziv za pohranu DXF datoteke.", "Pohrana DXF datoteke", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ukljuciGumbeIzbornike(True)
                    Else
                        System.IO.File.Delete(sastavljenaDxfDatoteka)

                        'pokreni rutinu za sastavljanje *.dxf datoteke
                        If BackgroundWorker3.IsBusy <> True Then
                            ' Start the asynchronous operation.
                            BackgroundWorker3.RunWorkerAsync()
                        End If

                    End If
                Else
                    'pokreni rutinu za sastavljanje *.dxf datoteke
                    If BackgroundWorker3.IsBusy <> True Then
                        ' Start the asynchronous operation.
                        BackgroundWorker3.RunWorkerAsync()
                    End If
                End If

                'start stopewatch 'sastavljanje
                stopWatch_sastavljanje.Reset()
                stopWatch_sastavljanje.Start()

            End If
    End Sub

    Private Sub BackgroundWorker3_DoWork(ByVal sender As Object, _
         ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        'rutina koja se koristi za sastavljanje izlazne dxf datoteke
        sastavljacDxfDatoteke(dxf_radniDatoteka, lstDatoteka, sastavljenaDxfDatoteka)
    End Sub

    Private Sub BackgroundWorker3_RunWorkerCompleted(sender As Object, _
                e As RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted

        ' Choose what to do after the background operation completes.
        ukljuciGumbeIzbornike(True)

        ' An exception in sastavljacDxfDatoteke (e.g. a list row with fewer than four fields)
        ' leaves nastavi True, so e.Error is checked first.
        If e.Error IsNot Nothing Then
            MessageBox.Show("Greška pri sastavljanju " & sastavljenaDxfDatoteka & " datoteke!" & vbNewLine & "Pritisni OK.", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf nastavi = True Then
            'stop stopewatch 'sastavljanje and display time
            Dim ts As TimeSpan = stopWatch_sastavljanje.Elapsed
            Dim ukupnoVrijeme As Double = ts.Hours * 3600 + ts.Minutes * 60 + ts.Seconds + Math.Round(ts.Milliseconds / 1000, 2)
            MessageBox.Show("Sastavljanje DXF datoteke završeno." & vbNewLine & _
                "Vrijeme sastavljanja: " & ukupnoVrijeme.ToString("0.00") & " s", _
                "Pohrana DXF datoteke", _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Gives the last visible column what is left of the grid width, e.g. 776 - 4 * 155 - 3 = 153.
    ''' When the vertical scrollbar is shown, its width is subtracted too. Setting the width raises
    ''' ColumnWidthChanged, which calls this method again, and the second pass computes the same
    ''' width.
    ''' </summary>
    Private Sub prilagodbaSirineZadnjegVidljivogStupca()
        ' Before the first load the grid has no columns, and SizeChanged already fires during
        ' Load, so nothing is resized then.
        If brojVidljivihStupaca(DataGridView1) > 0 Then
            ' The vertical scrollbar takes width from the grid only while it is shown.
            If DataGridView1.Controls.OfType(Of VScrollBar)().SingleOrDefault().Visible = True Then 'provjerava se da li je vertikalna scroll bar prikazana (jer podatci zauzimaju više redova od širine Datagridview-a)
                'dimenzioniranje širine zadnjeg vidljivog stupca
                'sirina zadnjeg vidljivog stupca
                DataGridView1.Columns(indexZadnjegVidljivogStupca(DataGridView1)).Width = DataGridView1.Width - sirinaStupacaBezZadnjeg(DataGridView1) - SystemInformation.VerticalScrollBarWidth - 3
            Else
                'dimenzioniranje širine zadnjeg vidljivog stupca
                'sirina zadnjeg vidljivog stupca
                DataGridView1.Columns(indexZadnjegVidljivogStupca(DataGridView1)).Width = DataGridView1.Width - sirinaStupacaBezZadnjeg(DataGridView1) - 3
            End If
        End If
    End Sub

    Private Sub DataGridView1_SizeChanged(sender As Object, _
                    e As System.EventArgs) Handles DataGridView1.SizeChanged
        prilagodbaSirineZadnjegVidljivogStupca()
    End Sub

    ''' <summary>
    ''' When the user resizes a column, the last visible column absorbs the change.
    ''' </summary>
    Private Sub DataGridView1_ColumnWidthChanged(sender As Object, e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged
        prilagodbaSirineZadnjegVidljivogStupca()
    End Sub

    Private Sub gumb_oDxfRastavljacu_Click(sender As System.Object, e As System.EventArgs) Handles gumb_oDxfRastavljacu.Click
        formODxfRastavljacu.ShowDialog()
    End Sub

    Private Sub UcitajDXFDatotekuToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles UcitajDXFDatotekuToolStripMenuItem.Click
        ' The click handlers do not use sender or e, so Nothing can be passed.
        gumb_ucitajDxfDatoteku_Click(Nothing, Nothing)
    End Sub

    Private Sub RastaviDXFDatotekuToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles RastaviDXFDatotekuToolStripMenuItem.Click
        gumb_rastaviDxfDatoteku_Click(Nothing, Nothing)
    End Sub

    Private Sub SastaviDXFDatotekuToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles SastaviDXFDatotekuToolStripMenuItem.Click
        gumb_sastaviDxfDatoteku_Click(Nothing, Nothing)
    End Sub

    Private Sub IzlazToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles IzlazToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub UputeToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles UputeToolStripMenuItem.Click
        formUpute.Show()
    End Sub

    Private Sub ODXFRastavljačuToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ODXFRastavljačuToolStripMenuItem.Click
        Call gumb_oDxfRastavljacu_Click(Nothing, Nothing)
    End Sub
End Class
