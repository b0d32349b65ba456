Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox_DatabaseSourceCloud As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_DatabaseSourceCloudInfo As System.Windows.Forms.TextBox
    Friend WithEvents Button_DatabaseSourceClearCloudPath As System.Windows.Forms.Button
    Friend WithEvents Button_DatabaseSourceSelectCloudPath As System.Windows.Forms.Button
    Friend WithEvents TextBox_DatabaseSourceCloudPath As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox_DatabaseSourceDatabase As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox_DatabaseSourceBackup As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_DatabaseSourceBackupInfo As System.Windows.Forms.TextBox
    Friend WithEvents Button_DatabaseSourceSelectBackupPath As System.Windows.Forms.Button
    Friend WithEvents PictureBox_DatabaseSourceBackup As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox_DatabaseSourceExportDirectory As System.Windows.Forms.GroupBox
    Friend WithEvents Button_DatabaseSourceClearExportDirectoryPath As System.Windows.Forms.Button
    Friend WithEvents TextBox_DatabaseSourceExportDirectoryInfo As System.Windows.Forms.TextBox
    Friend WithEvents Button_DatabaseSourceSelectExportDirectoryPath As System.Windows.Forms.Button
    Friend WithEvents PictureBox_DatabaseSourceExportDirectory As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox_DatabaseSourceExportDirectoryPath As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_DatabaseSourceOfflineDirectory As System.Windows.Forms.GroupBox
    Friend WithEvents Button_DatabaseSourceClearOfflineDirectoryPath As System.Windows.Forms.Button
    Friend WithEvents Button_DatabaseSourceSelectOfflineDirectoryPath As System.Windows.Forms.Button
    Friend WithEvents TextBox_DatabaseSourceOfflineDirectoryInfo As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox_DatabaseSourceOfflineDirectory As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox_DatabaseSourceOfflineDirectoryPath As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_DatabaseSourceLicence As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_DatabaseSourceLicenceInfo As System.Windows.Forms.TextBox
    Friend WithEvents Button_DatabaseSourceLicenceAdd As System.Windows.Forms.Button
    Friend WithEvents PictureBox_DatabaseSourceLicence As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage_TreeViewDocuments As System.Windows.Forms.TabPage
    Friend WithEvents ToolStripContainer_TreeViewDocuments As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ToolStrip_TreeViewDocumentsBottom As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_TreeViewDocumentsSearchAndFilterClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripTextBox_TreeViewDocumentsSearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents TreeView_Documents As System.Windows.Forms.TreeView
    Friend WithEvents ToolStrip_TreeViewDocumentsTop As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_TreeViewDocumentsCheckBox As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator_TreeViewDocumentsA As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_TreeViewDocumentsOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_TreeViewDocumentsPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_TreeViewDocumentsSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator_TreeViewDocumentsB As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_TreeViewDocumentsAddDocument As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_TreeViewDocumentsAddLink As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_TreeViewDocumentsDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator_TreeViewDocumentsC As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_TreeViewDocumentsMoveUp As System.Windows.Forms.ToolStripButton
End Class
