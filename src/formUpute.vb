''' <summary>
''' Help window whose text comes from resources and is styled at load by searching for exact
''' phrases.
''' </summary>
Public Class formUpute
    Private Sub formUpute_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Pomoć"
        Me.Width = 400
        Me.Height = 500
        ' The minimum size equals the starting 400x500, so the window can grow but not shrink.
        Me.MinimumSize = New Size(Me.Width, Me.Height)

        'setup the style based on control's system-defined "Info"
        With RichTextBox1
            .BackColor = Drawing.SystemColors.Info
            'select whole text (0 --> till the end. )
            .SelectionStart = 0
            ' The whole text is selected so the indents and alignment apply to every paragraph.
            .SelectionLength = RichTextBox1.TextLength
            'set left and right margin (10)
            .SelectionIndent = 10
            .SelectionRightIndent = 10
            .SelectionAlignment = HorizontalAlignment.Left
            ' Read-only only blocks the user; the formatting below is still applied in code.
            .ReadOnly = True
        End With
        'Find Text in text box (only used text in FindText)
        RichTextBox1.Find("Upute", System.Windows.Forms.RichTextBoxFinds.MatchCase)
        'Change Font of the searched text
        RichTextBox1.SelectionFont = New Font(System.Drawing.SystemFonts.DefaultFont.Name, 12, FontStyle.Bold)
        RichTextBox1.SelectionColor = System.Drawing.Color.CornflowerBlue
        ' Find selects only the first case-sensitive match and leaves the selection unchanged when
        ' the phrase is missing. Each string must match the resource text exactly, or the styling
        ' lands on the previous selection.
        RichTextBox1.Find("1. Učitaj DXF datoteku.", System.Windows.Forms.RichTextBoxFinds.MatchCase)
        ' Section headings keep the default size; only the "Upute" title is 12 points.
        RichTextBox1.SelectionFont = New Font(System.Drawing.SystemFonts.DefaultFont.Name, System.Drawing.SystemFonts.DefaultFont.SizeInPoints, FontStyle.Bold)
        RichTextBox1.SelectionColor = System.Drawing.Color.CornflowerBlue
        RichTextBox1.Find("2. Rastavi DXF datoteku.", System.Windows.Forms.RichTextBoxFinds.MatchCase)
        RichTextBox1.SelectionFont = New Font(System.Drawing.SystemFonts.DefaultFont.Name, System.Drawing.SystemFonts.DefaultFont.SizeInPoints, FontStyle.Bold)
        RichTextBox1.SelectionColor = System.Drawing.Color.CornflowerBlue
        RichTextBox1.Find("3. Sastavi DXF datoteku.", System.Windows.Forms.RichTextBoxFinds.MatchCase)
        RichTextBox1.SelectionFont = New Font(System.Drawing.SystemFonts.DefaultFont.Name, System.Drawing.SystemFonts.DefaultFont.SizeInPoints, FontStyle.Bold)
        RichTextBox1.SelectionColor = System.Drawing.Color.CornflowerBlue
        RichTextBox1.Find("Ostale napomene", System.Windows.Forms.RichTextBoxFinds.MatchCase)
        RichTextBox1.SelectionFont = New Font(System.Drawing.SystemFonts.DefaultFont.Name, System.Drawing.SystemFonts.DefaultFont.SizeInPoints, FontStyle.Bold)
        RichTextBox1.SelectionColor = System.Drawing.Color.CornflowerBlue
        'Pitanja
        RichTextBox1.Find("Često postavljana pitanja", System.Windows.Forms.RichTextBoxFinds.MatchCase)
        RichTextBox1.SelectionFont = New Font(System.Drawing.SystemFonts.DefaultFont.Name, System.Drawing.SystemFonts.DefaultFont.SizeInPoints, FontStyle.Bold)
        RichTextBox1.SelectionColor = System.Drawing.Color.CornflowerBlue
        'Rastavljanje i sastavljanje DXF datoteke uredno je provedeno, ali u sastavljenoj DXF datoteci nema nikakvog sadržaja. U čemu je problem?
        RichTextBox1.Find("Rastavljanje i sastavljanje DXF datoteke uredno je provedeno, ali u sastavljenoj DXF datoteci nema nikakvog sadržaja. U čemu je problem?", System.Windows.Forms.RichTextBoxFinds.MatchCase)
        ' Questions are bold but keep the default colour.
        RichTextBox1.SelectionFont = New Font(System.Drawing.SystemFonts.DefaultFont.Name, System.Drawing.SystemFonts.DefaultFont.SizeInPoints, FontStyle.Bold)
        'U sastavljenoj DXF datoteci neki su tekstovi ostali na starim koordinatama. Zašto?
        RichTextBox1.Find("U sastavljenoj DXF datoteci neki su tekstovi ostali na starim koordinatama. Zašto?", System.Windows.Forms.RichTextBoxFinds.MatchCase)
        RichTextBox1.SelectionFont = New Font(System.Drawing.SystemFonts.DefaultFont.Name, System.Drawing.SystemFonts.DefaultFont.SizeInPoints, FontStyle.Bold)
        'U sastavljenoj DXF datoteci neki su dijelovi (pojedini atributi) atributnih blokova ostali na starim koordinatama. Zašto?
        RichTextBox1.Find("U sastavljenoj DXF datoteci neki su dijelovi (pojedini atributi) atributnih blokova ostali na starim koordinatama. Zašto?", System.Windows.Forms.RichTextBoxFinds.MatchCase)
        RichTextBox1.SelectionFont = New Font(System.Drawing.SystemFonts.DefaultFont.Name, System.Drawing.SystemFonts.DefaultFont.SizeInPoints, FontStyle.Bold)
        'clear selection
        RichTextBox1.SelectionStart = 0
        ' Collapsing the selection to the start leaves no text highlighted.
        RichTextBox1.SelectionLength = 0

    End Sub
End Class
