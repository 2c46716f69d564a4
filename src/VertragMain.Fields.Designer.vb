Partial Class VertragMain
    Inherits TORTERIO.PlugInLib.AbstractPlugInUC

    Friend WithEvents panTop As System.Windows.Forms.Panel
    Friend WithEvents panMain As System.Windows.Forms.Panel
    Friend WithEvents cmnuSelect As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeselectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AuswahlInvertierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HinfzufügenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HinfzufuegenAIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panVertrag As System.Windows.Forms.SplitContainer
    Friend WithEvents lnkDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents lblFilter As System.Windows.Forms.Label
    Friend WithEvents cbTyp As System.Windows.Forms.ComboBox
    Friend WithEvents AlleAuswählenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeineWählenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AuswahlUmkehrenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbAuftragswert As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents cmdSaveEinstellungen As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents cmbCheck As TORTERIO.CheckBoxComboBox.CheckBoxComboBox
    Friend WithEvents cmbCheckBearbeiter As TORTERIO.CheckBoxComboBox.CheckBoxComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmsVerwaltung As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuIndexverwaltung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridFilterBox1 As TORTERIO.DataGridFilterBox
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cmdFilterSave As System.Windows.Forms.Button
    Friend WithEvents cmnuExportDokumente As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dgVertrag As TORTERIO.ADGV.AdvancedDataGridView
    Friend WithEvents cmnuSelectYear As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnuImportExcelLIG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuImportExcelLAND As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnuVertrgspruefungkennzeichen As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents cmnuVertragKennzeichenUebernehmen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnuPersonInFachabteilung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents hlp As TORTERIO.BLL.TORTERIOHelpProvider
    Friend WithEvents btLoadFilter As System.Windows.Forms.Button

End Class
