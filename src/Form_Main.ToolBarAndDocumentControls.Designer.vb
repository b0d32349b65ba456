Partial Class Form_Main
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    Friend WithEvents ImageList_TreeViewDocuments As System.Windows.Forms.ImageList
    Friend WithEvents StatusStrip_Main As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripProgressBar_DatabaseSourceProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel_DatabaseSourceState As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripContainer_ToolBar As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ToolStrip_ToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_ToolBarIconDatabaseSource As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_ToolBarIconDocuments As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_ToolBarIconUsers As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator_ToolBarB As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator_ToolBarA As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator_ToolBarC As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SplitContainer_TreeviewAndContent As System.Windows.Forms.SplitContainer
    Friend WithEvents TabPage_ContentLink As System.Windows.Forms.TabPage
    Friend WithEvents TabControl_LinkTargetContent As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_ContentDocument As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_ContentUser As System.Windows.Forms.TabPage
    Friend WithEvents ToolStripContainer_ContentLink As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ToolStrip_ContentLink As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator_LinkA As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Link As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator_LinkB As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripComboBox_Link As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator_LinkC As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripContainer_ContentDocument As System.Windows.Forms.ToolStripContainer
    Friend WithEvents SplitContainer_DocumentFormAndFiles As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStrip_ContentDocument As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripTextBox_DocumentId As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripTextBox_DocumentName As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator_DocumentA As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabControl_DocumentFile As System.Windows.Forms.TabControl
    Friend WithEvents ToolStripDropDownButton_DocumentViewLevel As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripDropDownButton_DocumentColor As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripDropDownButton_DocumentHidden As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator_DocumentB As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabControl_DocumentForm As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_ContentDocumentForm As System.Windows.Forms.TabPage
    Friend WithEvents ToolStripContainer_ContentDocumentForm As System.Windows.Forms.ToolStripContainer
    Friend WithEvents DataGridView_Form As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip_ContentForm As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripComboBox_FormTemplate As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator_FormA As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_FormTemplateCreate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_FormTemplateDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator_FormB As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator_FormC As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_FormItemCreate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_FormItemDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_FormItemUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_FormItemDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_ToolBarIconLogin As System.Windows.Forms.ToolStripButton
    Friend WithEvents FolderBrowserDialog_SelectDirectory As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TabPage_ContentInfo As System.Windows.Forms.TabPage

#End Region

End Class
