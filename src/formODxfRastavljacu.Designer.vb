<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formODxfRastavljacu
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
    Friend WithEvents ApplicationTitle As System.Windows.Forms.Label
    Friend WithEvents Verzija As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formODxfRastavljacu))
        Me.Verzija = New System.Windows.Forms.Label()
        Me.ApplicationTitle = New System.Windows.Forms.Label()
        Me.Izradio = New System.Windows.Forms.LinkLabel()
        Me.Copyright = New System.Windows.Forms.Label()
        Me.Koristenje = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Verzija
        '
        Me.Verzija.BackColor = System.Drawing.Color.Transparent
        Me.Verzija.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Verzija.Location = New System.Drawing.Point(124, 30)
        Me.Verzija.Name = "Verzija"
        Me.Verzija.Size = New System.Drawing.Size(95, 18)
        Me.Verzija.TabIndex = 1
        Me.Verzija.Text = "Verzija {0}.{1:0}"
        '
        'ApplicationTitle
        '
        Me.ApplicationTitle.BackColor = System.Drawing.Color.Transparent
        Me.ApplicationTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplicationTitle.Location = New System.Drawing.Point(122, 4)
        Me.ApplicationTitle.Name = "ApplicationTitle"
        Me.ApplicationTitle.Size = New System.Drawing.Size(210, 44)
        Me.ApplicationTitle.TabIndex = 0
        Me.ApplicationTitle.Text = "Application Title"
        '
        'Izradio
        '
        Me.Izradio.AutoSize = True
        Me.Izradio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Izradio.Location = New System.Drawing.Point(124, 60)
        Me.Izradio.Name = "Izradio"
        Me.Izradio.Size = New System.Drawing.Size(44, 15)
        Me.Izradio.TabIndex = 4
        Me.Izradio.TabStop = True
        Me.Izradio.Text = "Izradio"
        '
        'Copyright
        '
        Me.Copyright.BackColor = System.Drawing.Color.Transparent
        Me.Copyright.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Copyright.Location = New System.Drawing.Point(124, 90)
        Me.Copyright.Name = "Copyright"
        Me.Copyright.Size = New System.Drawing.Size(208, 15)
        Me.Copyright.TabIndex = 5
        Me.Copyright.Text = "Copyright"
        '
        'Koristenje
        '
        Me.Koristenje.BackColor = System.Drawing.Color.Transparent
        Me.Koristenje.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Koristenje.Location = New System.Drawing.Point(124, 75)
        Me.Koristenje.Name = "Koristenje"
        Me.Koristenje.Size = New System.Drawing.Size(208, 15)
        Me.Koristenje.TabIndex = 6
        Me.Koristenje.Text = "Uvjeti korištenja"
        '
        'formODxfRastavljacu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(344, 118)
        Me.Controls.Add(Me.Koristenje)
        Me.Controls.Add(Me.Copyright)
        Me.Controls.Add(Me.Izradio)
        Me.Controls.Add(Me.Verzija)
        Me.Controls.Add(Me.ApplicationTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formODxfRastavljacu"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Izradio As System.Windows.Forms.LinkLabel
    Friend WithEvents Copyright As System.Windows.Forms.Label
    Friend WithEvents Koristenje As System.Windows.Forms.Label

End Class
