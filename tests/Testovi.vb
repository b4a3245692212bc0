Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports WindowsApplication1

' modPublic.DataTable1 and nastavi are shared, so every test stays in this one class, whose tests
' xunit runs one after another.
Public Class Testovi

    ' A BLOCKS section before ENTITIES and an OBJECTS section after its ENDSEC, whose POINTs must
    ' not be read.
    Private Shared ReadOnly crtez As String() = {
        "  0", "SECTION", "  2", "BLOCKS", "  0", "POINT", " 10", "9.9", " 20", "9.9", " 30", "9.9", "  0", "ENDSEC",
        "  0", "SECTION", "  2", "ENTITIES",
        "  0", "LINE", " 10", "1.0", " 20", "2.0", " 30", "0.0", " 11", "3.0", " 21", "4.0", " 31", "0.5",
        "  0", "TEXT", " 10", "5.0", " 20", "6.0", " 30", "0.0", " 11", "5.5", " 21", "6.5", " 31", "0.0", "  1", "ABC",
        "  0", "INSERT", "  2", "BLOK", " 10", "7.0", " 20", "8.0", " 30", "0.0",
        "  0", "ATTRIB", " 10", "7.5", " 20", "8.5", " 30", "0.0", "  1", "A1",
        "  0", "POINT", " 10", "9.0", " 20", "10.0", " 30", "11.0",
        "  0", "ENDSEC", "  0", "SECTION", "  2", "OBJECTS", "  0", "POINT", " 10", "1", " 20", "1", " 30", "1",
        "  0", "ENDSEC", "  0", "EOF"}

    ' ID, y, x, h, the line indices of the three values, and the label.
    Private Shared ReadOnly redci As String() = {
        "1 1.0 2.0 0.0 21 23 25 LINE_start (19)",
        "2 3.0 4.0 0.5 27 29 31 LINE_end (19)",
        "3 5.0 6.0 0.0 35 37 39 TEXT (33)",
        "4 7.0 8.0 0.0 53 55 57 INSERT (49)",
        "5 7.5 8.5 0.0 61 63 65 ATTRIB (59)",
        "6 9.0 10.0 11.0 71 73 75 POINT (69)"}

    ''' <summary>
    ''' Under xunit each test gets its own new instance, so each one writes into its own freshly
    ''' created random folder under the temp directory, and files from one test never meet
    ''' another's.
    ''' </summary>
    Private ReadOnly mapa As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    ''' <summary>
    ''' Writes the lines to the named file in that folder, overwriting any earlier file of that
    ''' name, and returns the full path so it can be handed to the form or its functions.
    ''' </summary>
    Private Function Datoteka(naziv As String, ParamArray retci As String()) As String
        File.WriteAllLines(Path.Combine(mapa, naziv), retci)
        Return Path.Combine(mapa, naziv)
    End Function

    ' The main window as the program shows it: this thread's default instance over a new table.
    Private Function Glavna() As formGlavna
        ' The table is shared across tests, so it is replaced before the form is shown; the first
        ' test expects the shown form to have given it exactly 8 columns.
        modPublic.DataTable1 = New DataTable
        Dim forma = Global.WindowsApplication1.My.MyProject.Forms.formGlavna
        forma.Show()
        ' BackgroundWorker posts RunWorkerCompleted through the context that is current when
        ' RunWorkerAsync is called, so with this context the completion runs on this thread,
        ' inside the DoEvents loop of Pokreni.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Return forma
    End Function

    ''' <summary>
    ''' Sets a private instance field by name; a misspelled name makes GetField return Nothing, and
    ''' SetValue then fails with a NullReferenceException.
    ''' </summary>
    Private Shared Sub Postavi(forma As formGlavna, polje As String, vrijednost As String)
        GetType(formGlavna).GetField(polje, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(forma, vrijednost)
    End Sub

    ' Runs the call while a timer closes each modal window it opens; returns their titles.
    Private Shared Function ZatvarajPoruke(poziv As Action) As List(Of String)
        Dim naslovi As New List(Of String)
        ' A Forms timer ticks only while this thread pumps messages, inside a modal loop or
        ' Pokreni's DoEvents, so the tick closes windows opened by the call itself; disposing it
        ' at End Using stops further ticks.
        Using sat As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler sat.Tick, Sub()
                                     ' ToList takes a snapshot, since closing a form removes it
                                     ' from OpenForms while the loop runs. Titles are collected in
                                     ' closing order, so tests can assert both which windows
                                     ' appeared and how many.
                                     For Each prozor In Application.OpenForms.Cast(Of Form)().Where(Function(p) p.Modal).ToList()
                                         naslovi.Add(prozor.Text)
                                         prozor.Close()
                                     Next
                                 End Sub
            sat.Start()
            poziv()
        End Using
        Return naslovi
    End Function

    ' Starts one of the form's workers and pumps messages until its RunWorkerCompleted is done.
    Private Shared Function Pokreni(radnik As BackgroundWorker) As List(Of String)
        Dim gotovo = False
        ' The handler is added before the worker starts, so a fast completion is not missed. Each
        ' call adds another handler to the same worker; the older ones only set their own earlier
        ' flags.
        AddHandler radnik.RunWorkerCompleted, Sub() gotovo = True
        Return ZatvarajPoruke(Sub()
                                  radnik.RunWorkerAsync()
                                  ' Waits with no time limit, so a worker that never completes
                                  ' hangs the test; the short sleep keeps the loop from spinning
                                  ' while the worker runs.
                                  Do Until gotovo
                                      Application.DoEvents()
                                      Thread.Sleep(10)
                                  Loop
                              End Sub)
    End Function

    ' The drawing with each value line that redci names replaced by its placeholder.
    Private Shared Function Predlozak() As String()
        Dim retci = crtez.ToArray()
        ' Fields 4 to 6 of a row are indices into crtez, converted implicitly from strings. For
        ' row 1 they are 21, 23 and 25, so those lines, holding 1.0, 2.0 and 0.0, become
        ' "#REF_ID:1_[y]_#", "#REF_ID:1_[x]_#" and "#REF_ID:1_[h]_#"; every other line stays as in
        ' the drawing.
        For Each r In redci.Select(Function(red) red.Split(" "c))
            For k = 0 To 2
                retci(r(4 + k)) = "#REF_ID:" & r(0) & "_[" & "yxh"(k) & "]_#"
            Next
        Next
        Return retci
    End Function

    Private Function Ucitaj(forma As formGlavna) As List(Of String)
        ' The drawing is written fresh for each load, then the first worker reads it; the titles
        ' of the windows it opens are returned.
        Postavi(forma, "ulaznaDxfDatoteka", Datoteka("crtez.dxf", crtez))
        Return Pokreni(forma.BackgroundWorker1)
    End Function

    ''' <summary>
    ''' OnCreateMainForm is not public on the generated application class, so it is called through
    ''' reflection; the MainForm it sets must be the same default instance that Glavna then shows.
    ''' </summary>
    <Fact>
    Public Sub PokretanjeOtvaraGlavniProzor()
        Dim aplikacija As New Global.WindowsApplication1.My.MyApplication()
        aplikacija.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(aplikacija, Nothing)
        Using forma = Glavna()
            Assert.Same(forma, aplikacija.GetType().GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(aplikacija))
            Assert.Equal("DXF rastavljač v" & forma.ProductVersion, forma.Text)
            Assert.Equal(8, DataTable1.Columns.Count)
            Assert.True(forma.gumb_ucitajDxfDatoteku.Enabled)
            Assert.False(forma.gumb_rastaviDxfDatoteku.Enabled)
            Assert.False(forma.RastaviDXFDatotekuToolStripMenuItem.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub UcitavanjeCitaSamoEntitete()
        Using forma = Glavna()
            ' A file that breaks off mid-read gives the error message, and the next read numbers from 1.
            Dim los = Datoteka("los.dxf", "  0", "SECTION", "  2", "ENTITIES", "  0", "POINT", " 10", "1", " 20", "2", " 30", "3", "  0", "LINE", " 10")
            ' citacDxfDatoteke is called directly, outside the worker, so exactly one modal window
            ' titled with the product name must appear while the read fails on the " 10" that has
            ' no value after it.
            Assert.Equal({forma.ProductName}, ZatvarajPoruke(Sub() citacDxfDatoteke(los)))
            ' Clears any rows the broken read left, so that only the next read's rows are
            ' compared.
            DataTable1.Clear()
            Assert.Equal({"Učitavanje DXF datoteke"}, Ucitaj(forma))
            ' Six rows: the BLOCKS and OBJECTS points are skipped, the LINE gives a start row from
            ' groups 10/20/30 and an end row from 11/21/31, and the TEXT gives only its 10/20/30
            ' point. Each row's eight values joined by spaces must match redci.
            Assert.Equal(redci, DataTable1.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(" ", r.ItemArray)))
            ' Late-bound: the grid's source must expose its own DataSource, and that must be the
            ' shared table itself.
            Assert.Same(forma.DataGridView1.DataSource.DataSource, DataTable1)
            Assert.True(forma.RastaviDXFDatotekuToolStripMenuItem.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub RastavljanjePisePopisIPredlozak()
        Using forma = Glavna()
            Ucitaj(forma)
            ' Files left from an earlier split are replaced, not appended to.
            Datoteka("rad.txt", "staro")
            Datoteka("rad.dxf_radni", "staro")
            ' A base path without extension; the split writes its list and template under it with
            ' ".txt" and ".dxf_radni" added.
            Postavi(forma, "izlazneRadneDatoteke", Path.Combine(mapa, "rad"))
            Assert.Equal({"Rastavljanje DXF datoteke"}, Pokreni(forma.BackgroundWorker2))
            ' A loaded file that is gone by the split gives the error message, not the success one.
            Postavi(forma, "ulaznaDxfDatoteka", Path.Combine(mapa, "nema.dxf"))
            Assert.Equal({forma.ProductName}, Pokreni(forma.BackgroundWorker2))
        End Using
        ' Checked after the failed second split, so both outputs must still hold the first split's
        ' result: the first four fields of each redci row, and the template.
        Assert.Equal(redci.Select(Function(r) String.Join(" ", r.Split(" "c).Take(4))), File.ReadAllLines(Path.Combine(mapa, "rad.txt")))
        Assert.Equal(Predlozak(), File.ReadAllLines(Path.Combine(mapa, "rad.dxf_radni")))
    End Sub

    <Fact>
    Public Sub SastavljanjePopunjavaPredlozak()
        ' ocekivano is the drawing with each referenced line set to its ID followed by 1, 2 or 3;
        ' popis gives each ID the line "ID;ID1;ID2;ID3", e.g. "1;11;12;13", whose last three
        ' fields fill the y, x and h placeholders in that order.
        Dim ocekivano = crtez.ToArray()
        Dim popis As New List(Of String)
        For Each r In redci.Select(Function(red) red.Split(" "c))
            popis.Add(r(0) & ";" & r(0) & "1;" & r(0) & "2;" & r(0) & "3")
            For k = 0 To 2
                ocekivano(r(4 + k)) = r(0) & (k + 1)
            Next
        Next
        Using forma = Glavna()
            Postavi(forma, "dxf_radniDatoteka", Datoteka("rad.dxf_radni", Predlozak()))
            Postavi(forma, "lstDatoteka", Datoteka("rad.lst", popis.ToArray()))
            ' An existing target is replaced, not appended to.
            Postavi(forma, "sastavljenaDxfDatoteka", Datoteka("novi.dxf", "staro"))
            Assert.Equal({"Pohrana DXF datoteke"}, Pokreni(forma.BackgroundWorker3))
            Assert.Equal(ocekivano, File.ReadAllLines(Path.Combine(mapa, "novi.dxf")))
            ' A row with too few fields gives the error message, not the success one.
            Postavi(forma, "lstDatoteka", Datoteka("kratak.lst", "1;10"))
            ' sastavljenaDxfDatoteka still points at novi.dxf here, so this run writes to the same
            ' target as the successful one.
            Assert.Equal({forma.ProductName}, Pokreni(forma.BackgroundWorker3))
            ' A list whose IDs do not start at 1 gives the error message and writes nothing.
            Dim greska = Path.Combine(mapa, "greska.dxf")
            ' Skip(1) drops the row for ID 1, so the list starts at 2; the function is called
            ' directly so that nastavi can be checked afterwards.
            Assert.Equal({forma.ProductName}, ZatvarajPoruke(Sub() sastavljacDxfDatoteke(Path.Combine(mapa, "rad.dxf_radni"), Datoteka("los.lst", popis.Skip(1).ToArray()), greska)))
            Assert.False(nastavi)
            Assert.False(File.Exists(greska))
        End Using
    End Sub

    <Fact>
    Public Sub IzlazZatvaraGlavniProzor()
        ' Not in a Using block, because the Izlaz item must itself dispose the form.
        Dim forma = Glavna()
        forma.IzlazToolStripMenuItem.PerformClick()
        Assert.True(forma.IsDisposed)
    End Sub

    ''' <summary>
    ''' Column 7 absorbs width changes: the visible columns fill the grid width less 3, the grid
    ''' growing by 100 widens it by 100, and column 1 growing by 40 narrows it by 40, giving +60 in
    ''' all.
    ''' </summary>
    <Fact>
    Public Sub ZadnjiVidljiviStupacPratiSirinuGrida()
        Using forma = Glavna()
            Ucitaj(forma)
            Dim grid = forma.DataGridView1
            Dim info = grid.Columns(7)
            Dim vidljivi = Function() grid.Columns.Cast(Of DataGridViewColumn)().Where(Function(s) s.Visible).Sum(Function(s) s.Width)
            Assert.Equal(grid.Width - 3, vidljivi())
            Dim sirina = info.Width
            grid.Width += 100
            Assert.Equal(sirina + 100, info.Width)
            grid.Columns(1).Width += 40
            Assert.Equal(sirina + 60, info.Width)
        End Using
    End Sub

    <Fact>
    Public Sub UputeImajuSveNaslove()
        Using forma = Glavna()
            forma.UputeToolStripMenuItem.PerformClick()
            ' The text is read and the window closed before the asserts, so a failing assert does
            ' not leave it open for later tests.
            Dim tekst = Global.WindowsApplication1.My.MyProject.Forms.formUpute.RichTextBox1.Text
            Global.WindowsApplication1.My.MyProject.Forms.formUpute.Close()
            Assert.StartsWith("Upute", tekst)
            For Each fraza In {"1. Učitaj DXF datoteku.", "2. Rastavi DXF datoteku.", "3. Sastavi DXF datoteku.", "Ostale napomene", "Često postavljana pitanja",
                    "Rastavljanje i sastavljanje DXF datoteke uredno je provedeno, ali u sastavljenoj DXF datoteci nema nikakvog sadržaja. U čemu je problem?",
                    "U sastavljenoj DXF datoteci neki su tekstovi ostali na starim koordinatama. Zašto?",
                    "U sastavljenoj DXF datoteci neki su dijelovi (pojedini atributi) atributnih blokova ostali na starim koordinatama. Zašto?"}
                Assert.Contains(fraza, tekst)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub OProgramuPokazujeAtribute()
        Using forma = Glavna()
            Dim oznake As String() = Nothing
            ' The tick reads the five labels of the about window and closes it; if no such window
            ' opens while PerformClick runs, oznake stays Nothing and the final assert fails.
            Using sat As New System.Windows.Forms.Timer With {.Interval = 100}
                AddHandler sat.Tick, Sub()
                                         For Each o In Application.OpenForms.OfType(Of formODxfRastavljacu)().ToList()
                                             oznake = {o.ApplicationTitle.Text, o.Verzija.Text, o.Izradio.Text, o.Koristenje.Text, o.Copyright.Text}
                                             o.Close()
                                         Next
                                     End Sub
                sat.Start()
                forma.gumb_oDxfRastavljacu.PerformClick()
            End Using
            Assert.Equal({"DXF rastavljač", "Verzija 1.0", "Izradio: DXF projekt", "Uvjeti korištenja: bez jamstva", "Copyright © DXF projekt"}, oznake)
        End Using
    End Sub

End Class
