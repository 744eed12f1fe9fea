<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Druckvorschau
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Druckvorschau))
        Me.doc = New C1.C1Preview.C1PrintDocument()
        Me.Vorschau = New C1.Win.C1Preview.C1PrintPreviewControl()
        CType(Me.Vorschau.PreviewPane, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Vorschau.SuspendLayout()
        Me.SuspendLayout()
        '
        'Vorschau
        '
        Me.Vorschau.AvailablePreviewActions = CType(1115156494, C1.Win.C1Preview.C1PreviewActionFlags)
        Me.Vorschau.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Vorschau.Location = New System.Drawing.Point(0, 0)
        Me.Vorschau.Name = "Vorschau"
        Me.Vorschau.NavigationPanelVisible = False
        '
        '
        '
        Me.Vorschau.PreviewOutlineView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Vorschau.PreviewOutlineView.Location = New System.Drawing.Point(0, 0)
        Me.Vorschau.PreviewOutlineView.Name = "OutlineView"
        Me.Vorschau.PreviewOutlineView.Size = New System.Drawing.Size(165, 427)
        Me.Vorschau.PreviewOutlineView.TabIndex = 0
        '
        '
        '
        Me.Vorschau.PreviewPane.Document = Me.doc
        Me.Vorschau.PreviewPane.ExportOptions.Content = New C1.Win.C1Preview.ExporterOptions() {New C1.Win.C1Preview.ExporterOptions("C1dExportProvider", "", False, False, False), New C1.Win.C1Preview.ExporterOptions("RtfExportProvider", "C1.C1Preview.Export.RtfOptionsForm", False, True, True), New C1.Win.C1Preview.ExporterOptions("XlsExportProvider", "C1.C1Preview.Export.XlsOptionsForm", False, True, True), New C1.Win.C1Preview.ExporterOptions("EmfExportProvider", "C1.C1Preview.Export.EmfOptionsForm", False, True, True), New C1.Win.C1Preview.ExporterOptions("TiffExportProvider", "C1.C1Preview.Export.ImagesOptionsForm", False, True, True), New C1.Win.C1Preview.ExporterOptions("PngExportProvider", "C1.C1Preview.Export.ImagesOptionsForm", False, True, True), New C1.Win.C1Preview.ExporterOptions("JpegExportProvider", "C1.C1Preview.Export.ImagesOptionsForm", False, True, True), New C1.Win.C1Preview.ExporterOptions("GifExportProvider", "C1.C1Preview.Export.ImagesOptionsForm", False, True, True), New C1.Win.C1Preview.ExporterOptions("BmpExportProvider", "C1.C1Preview.Export.ImagesOptionsForm", False, True, True), New C1.Win.C1Preview.ExporterOptions("HtmlExportProvider", "C1.C1Preview.Export.HtmlOptionsForm", False, True, True)}
        Me.Vorschau.PreviewPane.IntegrateExternalTools = True
        Me.Vorschau.PreviewPane.ShowRulers = CType(0, C1.Win.C1Preview.ShowRulersFlags)
        Me.Vorschau.PreviewPane.TabIndex = 0
        Me.Vorschau.PreviewPane.ToolTip.ToolTipTitle = "Seite einrichten"
        '
        '
        '
        Me.Vorschau.PreviewTextSearchPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.Vorschau.PreviewTextSearchPanel.Location = New System.Drawing.Point(550, 0)
        Me.Vorschau.PreviewTextSearchPanel.MinimumSize = New System.Drawing.Size(180, 240)
        Me.Vorschau.PreviewTextSearchPanel.Name = "PreviewTextSearchPanel"
        Me.Vorschau.PreviewTextSearchPanel.Size = New System.Drawing.Size(180, 453)
        Me.Vorschau.PreviewTextSearchPanel.TabIndex = 0
        Me.Vorschau.PreviewTextSearchPanel.Visible = False
        '
        '
        '
        Me.Vorschau.PreviewThumbnailView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Vorschau.PreviewThumbnailView.HideSelection = False
        Me.Vorschau.PreviewThumbnailView.Location = New System.Drawing.Point(0, 0)
        Me.Vorschau.PreviewThumbnailView.Name = "ThumbnailView"
        Me.Vorschau.PreviewThumbnailView.OwnerDraw = True
        Me.Vorschau.PreviewThumbnailView.Size = New System.Drawing.Size(165, 427)
        Me.Vorschau.PreviewThumbnailView.TabIndex = 0
        Me.Vorschau.PreviewThumbnailView.ThumbnailSize = New System.Drawing.Size(96, 96)
        Me.Vorschau.PreviewThumbnailView.UseImageAsThumbnail = False
        Me.Vorschau.Size = New System.Drawing.Size(812, 454)
        Me.Vorschau.StatusBarVisible = False
        Me.Vorschau.TabIndex = 2
        Me.Vorschau.Text = "C1PrintPreviewControl1"
        '
        'Vorschau.ToolBars.File
        '
        Me.Vorschau.ToolBars.File.PageSetup.Image = CType(resources.GetObject("Vorschau.ToolBars.File.PageSetup.Image"), System.Drawing.Image)
        Me.Vorschau.ToolBars.File.PageSetup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Vorschau.ToolBars.File.PageSetup.Name = "btnPageSetup"
        Me.Vorschau.ToolBars.File.PageSetup.Size = New System.Drawing.Size(23, 22)
        Me.Vorschau.ToolBars.File.PageSetup.Tag = "C1PreviewActionEnum.PageSetup"
        Me.Vorschau.ToolBars.File.PageSetup.ToolTipText = "Seite einrichten"
        Me.Vorschau.ToolBars.File.Print.Image = CType(resources.GetObject("Vorschau.ToolBars.File.Print.Image"), System.Drawing.Image)
        Me.Vorschau.ToolBars.File.Print.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Vorschau.ToolBars.File.Print.Name = "btnPrint"
        Me.Vorschau.ToolBars.File.Print.Size = New System.Drawing.Size(23, 22)
        Me.Vorschau.ToolBars.File.Print.Tag = "C1PreviewActionEnum.Print"
        Me.Vorschau.ToolBars.File.Print.ToolTipText = "Drucken"
        Me.Vorschau.ToolBars.File.Save.Image = CType(resources.GetObject("Vorschau.ToolBars.File.Save.Image"), System.Drawing.Image)
        Me.Vorschau.ToolBars.File.Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Vorschau.ToolBars.File.Save.Name = "btnFileSave"
        Me.Vorschau.ToolBars.File.Save.Size = New System.Drawing.Size(23, 22)
        Me.Vorschau.ToolBars.File.Save.Tag = "C1PreviewActionEnum.FileSave"
        Me.Vorschau.ToolBars.File.Save.ToolTipText = "Export"
        '
        'Vorschau.ToolBars.Text
        '
        Me.Vorschau.ToolBars.Text.Find.Image = CType(resources.GetObject("Vorschau.ToolBars.Text.Find.Image"), System.Drawing.Image)
        Me.Vorschau.ToolBars.Text.Find.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Vorschau.ToolBars.Text.Find.Name = "btnFind"
        Me.Vorschau.ToolBars.Text.Find.Size = New System.Drawing.Size(23, 22)
        Me.Vorschau.ToolBars.Text.Find.Tag = "C1PreviewActionEnum.Find"
        Me.Vorschau.ToolBars.Text.Find.ToolTipText = "Textsuche"
        Me.Vorschau.ToolBars.Text.SelectText.Image = CType(resources.GetObject("Vorschau.ToolBars.Text.SelectText.Image"), System.Drawing.Image)
        Me.Vorschau.ToolBars.Text.SelectText.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Vorschau.ToolBars.Text.SelectText.Name = "btnSelectTextTool"
        Me.Vorschau.ToolBars.Text.SelectText.Size = New System.Drawing.Size(23, 22)
        Me.Vorschau.ToolBars.Text.SelectText.Tag = "C1PreviewActionEnum.SelectTextTool"
        Me.Vorschau.ToolBars.Text.SelectText.ToolTipText = "Textsuche"
        Me.Vorschau.ToolBars.Text.SelectText.Visible = False
        '
        'Vorschau.ToolBars.Zoom
        '
        Me.Vorschau.ToolBars.Zoom.ZoomTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Vorschau.ToolBars.Zoom.ZoomInTool, Me.Vorschau.ToolBars.Zoom.ZoomOutTool})
        Me.Vorschau.ToolBars.Zoom.ZoomTool.Image = CType(resources.GetObject("Vorschau.ToolBars.Zoom.ZoomTool.Image"), System.Drawing.Image)
        Me.Vorschau.ToolBars.Zoom.ZoomTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Vorschau.ToolBars.Zoom.ZoomTool.Name = "btnZoomTool"
        Me.Vorschau.ToolBars.Zoom.ZoomTool.Size = New System.Drawing.Size(32, 22)
        Me.Vorschau.ToolBars.Zoom.ZoomTool.Tag = "C1PreviewActionEnum.ZoomInTool"
        Me.Vorschau.ToolBars.Zoom.ZoomTool.ToolTipText = "Zoom im Text"
        Me.Vorschau.ToolBars.Zoom.ZoomTool.Visible = False
        '
        'Druckvorschau
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(812, 454)
        Me.Controls.Add(Me.Vorschau)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Druckvorschau"
        Me.Text = "Druckvorschau"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.Vorschau.PreviewPane, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Vorschau.ResumeLayout(False)
        Me.Vorschau.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents doc As C1.C1Preview.C1PrintDocument
    Friend WithEvents Vorschau As C1.Win.C1Preview.C1PrintPreviewControl

End Class
