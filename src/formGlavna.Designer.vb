<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formGlavna
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formGlavna))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.gumb_ucitajDxfDatoteku = New System.Windows.Forms.ToolStripButton()
        Me.gumb_rastaviDxfDatoteku = New System.Windows.Forms.ToolStripButton()
        Me.gumb_sastaviDxfDatoteku = New System.Windows.Forms.ToolStripButton()
        Me.gumb_oDxfRastavljacu = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DatotekaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UcitajDXFDatotekuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RastaviDXFDatotekuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SastaviDXFDatotekuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.IzlazToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PomoćToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UputeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ODXFRastavljačuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 75)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(821, 328)
        Me.DataGridView1.TabIndex = 0
        '
        'BackgroundWorker1
        '
        '
        'BackgroundWorker2
        '
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.gumb_ucitajDxfDatoteku, Me.gumb_rastaviDxfDatoteku, Me.gumb_sastaviDxfDatoteku, Me.gumb_oDxfRastavljacu})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(890, 39)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'gumb_ucitajDxfDatoteku
        '
        Me.gumb_ucitajDxfDatoteku.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.gumb_ucitajDxfDatoteku.Image = CType(resources.GetObject("gumb_ucitajDxfDatoteku.Image"), System.Drawing.Image)
        Me.gumb_ucitajDxfDatoteku.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.gumb_ucitajDxfDatoteku.Name = "gumb_ucitajDxfDatoteku"
        Me.gumb_ucitajDxfDatoteku.Size = New System.Drawing.Size(36, 36)
        Me.gumb_ucitajDxfDatoteku.Text = "Učitaj DXF datoteku"
        '
        'gumb_rastaviDxfDatoteku
        '
        Me.gumb_rastaviDxfDatoteku.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.gumb_rastaviDxfDatoteku.Image = CType(resources.GetObject("gumb_rastaviDxfDatoteku.Image"), System.Drawing.Image)
        Me.gumb_rastaviDxfDatoteku.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.gumb_rastaviDxfDatoteku.Name = "gumb_rastaviDxfDatoteku"
        Me.gumb_rastaviDxfDatoteku.Size = New System.Drawing.Size(36, 36)
        Me.gumb_rastaviDxfDatoteku.Text = "Rastavi DXF datoteku"
        '
        'gumb_sastaviDxfDatoteku
        '
        Me.gumb_sastaviDxfDatoteku.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.gumb_sastaviDxfDatoteku.Image = CType(resources.GetObject("gumb_sastaviDxfDatoteku.Image"), System.Drawing.Image)
        Me.gumb_sastaviDxfDatoteku.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.gumb_sastaviDxfDatoteku.Name = "gumb_sastaviDxfDatoteku"
        Me.gumb_sastaviDxfDatoteku.Size = New System.Drawing.Size(36, 36)
        Me.gumb_sastaviDxfDatoteku.Text = "Sastavi DXF datoteku"
        '
        'gumb_oDxfRastavljacu
        '
        Me.gumb_oDxfRastavljacu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.gumb_oDxfRastavljacu.Image = CType(resources.GetObject("gumb_oDxfRastavljacu.Image"), System.Drawing.Image)
        Me.gumb_oDxfRastavljacu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.gumb_oDxfRastavljacu.Name = "gumb_oDxfRastavljacu"
        Me.gumb_oDxfRastavljacu.Size = New System.Drawing.Size(36, 36)
        Me.gumb_oDxfRastavljacu.Text = "O DXF rastavljaču"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatotekaToolStripMenuItem, Me.PomoćToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(890, 24)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DatotekaToolStripMenuItem
        '
        Me.DatotekaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UcitajDXFDatotekuToolStripMenuItem, Me.RastaviDXFDatotekuToolStripMenuItem, Me.SastaviDXFDatotekuToolStripMenuItem, Me.ToolStripSeparator1, Me.IzlazToolStripMenuItem})
        Me.DatotekaToolStripMenuItem.Name = "DatotekaToolStripMenuItem"
        Me.DatotekaToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.DatotekaToolStripMenuItem.Text = "Datoteka"
        '
        'UcitajDXFDatotekuToolStripMenuItem
        '
        Me.UcitajDXFDatotekuToolStripMenuItem.Name = "UcitajDXFDatotekuToolStripMenuItem"
        Me.UcitajDXFDatotekuToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.UcitajDXFDatotekuToolStripMenuItem.Text = "Učitaj DXF datoteku"
        '
        'RastaviDXFDatotekuToolStripMenuItem
        '
        Me.RastaviDXFDatotekuToolStripMenuItem.Name = "RastaviDXFDatotekuToolStripMenuItem"
        Me.RastaviDXFDatotekuToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.RastaviDXFDatotekuToolStripMenuItem.Text = "Rastavi DXF datoteku"
        '
        'SastaviDXFDatotekuToolStripMenuItem
        '
        Me.SastaviDXFDatotekuToolStripMenuItem.Name = "SastaviDXFDatotekuToolStripMenuItem"
        Me.SastaviDXFDatotekuToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.SastaviDXFDatotekuToolStripMenuItem.Text = "Sastavi DXF datoteku"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(186, 6)
        '
        'IzlazToolStripMenuItem
        '
        Me.IzlazToolStripMenuItem.Name = "IzlazToolStripMenuItem"
        Me.IzlazToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.IzlazToolStripMenuItem.Text = "Izlaz"
        '
        'PomoćToolStripMenuItem
        '
        Me.PomoćToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UputeToolStripMenuItem, Me.ODXFRastavljačuToolStripMenuItem})
        Me.PomoćToolStripMenuItem.Name = "PomoćToolStripMenuItem"
        Me.PomoćToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.PomoćToolStripMenuItem.Text = "Pomoć"
        '
        'UputeToolStripMenuItem
        '
        Me.UputeToolStripMenuItem.Name = "UputeToolStripMenuItem"
        Me.UputeToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.UputeToolStripMenuItem.Text = "Upute"
        '
        'ODXFRastavljačuToolStripMenuItem
        '
        Me.ODXFRastavljačuToolStripMenuItem.Name = "ODXFRastavljačuToolStripMenuItem"
        Me.ODXFRastavljačuToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.ODXFRastavljačuToolStripMenuItem.Text = "O DXF rastavljaču"
        '
        'BackgroundWorker3
        '
        '
        'formGlavna
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(890, 448)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "formGlavna"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents gumb_ucitajDxfDatoteku As System.Windows.Forms.ToolStripButton
    Friend WithEvents gumb_rastaviDxfDatoteku As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents gumb_sastaviDxfDatoteku As System.Windows.Forms.ToolStripButton
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents gumb_oDxfRastavljacu As System.Windows.Forms.ToolStripButton
    Friend WithEvents DatotekaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UcitajDXFDatotekuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RastaviDXFDatotekuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SastaviDXFDatotekuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents IzlazToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PomoćToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UputeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ODXFRastavljačuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
