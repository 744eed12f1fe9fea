<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ergebnisse
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ergebnisse))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripDrucken = New System.Windows.Forms.ToolStripButton
        Me.ToolStripExcel = New System.Windows.Forms.ToolStripButton
        Me.ToolStripPdf = New System.Windows.Forms.ToolStripButton
        Me.comboAnsicht = New System.Windows.Forms.ComboBox
        Me.C1PdfDocument1 = New C1.C1Pdf.C1PdfDocument
        Me.fg5 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.UWertAnzeige = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ButtonSchließen = New System.Windows.Forms.Button
        Me.Book = New C1.C1Excel.C1XLBook
        Me.ToolStrip1.SuspendLayout()
        CType(Me.fg5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDrucken, Me.ToolStripExcel, Me.ToolStripPdf})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(963, 27)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 28
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripDrucken
        '
        Me.ToolStripDrucken.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripDrucken.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripDrucken.Image = CType(resources.GetObject("ToolStripDrucken.Image"), System.Drawing.Image)
        Me.ToolStripDrucken.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripDrucken.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDrucken.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripDrucken.Name = "ToolStripDrucken"
        Me.ToolStripDrucken.Size = New System.Drawing.Size(70, 24)
        Me.ToolStripDrucken.Text = "Drucken"
        '
        'ToolStripExcel
        '
        Me.ToolStripExcel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripExcel.Image = CType(resources.GetObject("ToolStripExcel.Image"), System.Drawing.Image)
        Me.ToolStripExcel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExcel.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripExcel.Name = "ToolStripExcel"
        Me.ToolStripExcel.Size = New System.Drawing.Size(88, 24)
        Me.ToolStripExcel.Text = "Excel-Export"
        '
        'ToolStripPdf
        '
        Me.ToolStripPdf.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripPdf.Image = CType(resources.GetObject("ToolStripPdf.Image"), System.Drawing.Image)
        Me.ToolStripPdf.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripPdf.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripPdf.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripPdf.Name = "ToolStripPdf"
        Me.ToolStripPdf.Size = New System.Drawing.Size(83, 24)
        Me.ToolStripPdf.Text = "Pdf-Export"
        '
        'comboAnsicht
        '
        Me.comboAnsicht.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboAnsicht.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboAnsicht.FormattingEnabled = True
        Me.comboAnsicht.Items.AddRange(New Object() {"Ansicht 'Ergebnis-Kompakt'", "Ansicht 'Alle Jahre'", "Ansicht 'Rechenweg'"})
        Me.comboAnsicht.Location = New System.Drawing.Point(7, 43)
        Me.comboAnsicht.Name = "comboAnsicht"
        Me.comboAnsicht.Size = New System.Drawing.Size(160, 21)
        Me.comboAnsicht.TabIndex = 29
        '
        'fg5
        '
        Me.fg5.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg5.ColumnInfo = "10,1,0,0,0,90,Columns:1{Style:""TextAlign:GeneralCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fg5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg5.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fg5.Location = New System.Drawing.Point(7, 81)
        Me.fg5.Name = "fg5"
        Me.fg5.Rows.Count = 80
        Me.fg5.Rows.DefaultSize = 18
        Me.fg5.Size = New System.Drawing.Size(907, 562)
        Me.fg5.StyleInfo = resources.GetString("fg5.StyleInfo")
        Me.fg5.TabIndex = 30
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.UWertAnzeige)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(173, 30)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(331, 45)
        Me.GroupBox2.TabIndex = 60
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ergebnis"
        '
        'UWertAnzeige
        '
        Me.UWertAnzeige.AutoSize = True
        Me.UWertAnzeige.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UWertAnzeige.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UWertAnzeige.Location = New System.Drawing.Point(141, 21)
        Me.UWertAnzeige.Name = "UWertAnzeige"
        Me.UWertAnzeige.Size = New System.Drawing.Size(17, 13)
        Me.UWertAnzeige.TabIndex = 29
        Me.UWertAnzeige.Text = "--"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Unternehmenswert"
        '
        'ButtonSchließen
        '
        Me.ButtonSchließen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSchließen.Location = New System.Drawing.Point(863, 33)
        Me.ButtonSchließen.Name = "ButtonSchließen"
        Me.ButtonSchließen.Size = New System.Drawing.Size(88, 31)
        Me.ButtonSchließen.TabIndex = 61
        Me.ButtonSchließen.Text = "Schließen"
        Me.ButtonSchließen.UseVisualStyleBackColor = True
        '
        'Ergebnisse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(963, 655)
        Me.Controls.Add(Me.ButtonSchließen)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.fg5)
        Me.Controls.Add(Me.comboAnsicht)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Ergebnisse"
        Me.Text = "Ergebnisse"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.fg5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPdf As System.Windows.Forms.ToolStripButton
    Friend WithEvents comboAnsicht As System.Windows.Forms.ComboBox
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    Friend WithEvents fg5 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents UWertAnzeige As System.Windows.Forms.Label
    Friend WithEvents ToolStripDrucken As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonSchließen As System.Windows.Forms.Button
    Friend WithEvents Book As C1.C1Excel.C1XLBook
End Class
