' Partial class holding the designer-managed part of the main window: fixed application constants,
' a few state fields, the components container and references to buttons, group boxes, tool-strip
' items, dialogs and grid columns. Because the control fields are declared WithEvents, assigning a
' control to one attaches any Handles-clause handlers the class declares for it, and reassigning
' detaches them from the old control. The selection and view fields are plain storage with no
' logic here, so whatever code sets them defines their meaning.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public Const strings are compiled into every assembly that references them, so changing the
    ''' version or name needs those callers rebuilt as well.
    ''' </summary>
    Public Const ApplicationVersion As String = "2.2"
    Public Const ThisApplicationName As String = "Doc-Manager"
    ''' <summary>
    ''' Both server locations are fixed at build time, and nothing in this class offers a way to
    ''' override them at runtime.
    ''' </summary>
    Public Const RemoteActionFileServer As String = "https://app-server.example/RemoteActions.txt"
    Public Const AnalyticsServer As String = "https://app-server.example/Analytics.php"
    Public Const InfoHomepage As String = "www.info-homepage.example"

    ''' <summary>
    ''' CurrentView holds a single ViewEnum value, and being Private, only code inside Form_Main can
    ''' read or change it.
    ''' </summary>
    Private CurrentView As ViewEnum

    ''' <summary>
    ''' These public selection fields start as Nothing until assigned, so any reader must cope with
    ''' an unset value.
    ''' </summary>
    Public LastSelectedFormFieldName As String
    Public LastSelectedFileVersion As String

    ''' <summary>
    ''' The designer uses components to collect disposable non-control parts, and it stays Nothing
    ''' until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox_DatabaseSourceResetSettings As Windows.Forms.GroupBox
    Friend WithEvents Button_DatabaseSourceResetSettings As Windows.Forms.Button
    Friend WithEvents TextBox_DatabaseSourceResetSettingsInfo As Windows.Forms.TextBox
    Friend WithEvents PictureBox_DatabaseSourceResetSettings As Windows.Forms.PictureBox
    Friend WithEvents ToolStripButton_FormItemDeleteFromAllForms As Windows.Forms.ToolStripButton
    Friend WithEvents ComboBox_DatabaseSourceWindowsState As Windows.Forms.ComboBox
    Friend WithEvents ToolStripButton_TreeViewUsersMoveUp10 As Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_TreeViewUsersMoveDown As Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_TreeViewUsersMoveUp As Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_TreeViewUsersMoveDown10 As Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator_TreeViewDocumentsG As Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_TreeViewDocumentMatrixExport As Windows.Forms.ToolStripButton
    Friend WithEvents SaveFileDialog_ExportExcelMatrix As Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripButton_FileVersionLinkableDisable As Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_FileVersionLinkableEnable As Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator_FileD As Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBox_LicenceManagerLicenceWriterQm As Windows.Forms.GroupBox
    Friend WithEvents TextBox_LicenceWriterQmInfo As Windows.Forms.TextBox
    Friend WithEvents Button_LicenceWriterAddQmSubmit As Windows.Forms.Button
    Friend WithEvents PictureBox_LicenceManagerLicenceWriterQm As Windows.Forms.PictureBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so a licence count read from this control has to be
    ''' converted before use as an integer.
    ''' </summary>
    Friend WithEvents NumericUpDown_LicenceToolCreateBlankQmLicences As Windows.Forms.NumericUpDown
    Friend WithEvents Button_LicenceToolCreateBlankQmLicences As Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn_LicenceCreationDate As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn_LicenceIssueDate As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn_LicenceCompany As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn_LicenceStreet As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn_LicenceCity As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn_EMail As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn_LicenceApplicationName As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn_LicenceTerminationDate As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn_LicenceHash As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button_LicenceTestQmLicence As Windows.Forms.Button
    Friend WithEvents GroupBox_DatabaseSourceExportCloudDirectory As Windows.Forms.GroupBox
    Friend WithEvents Button_DatabaseSourceClearExportCloudDirectoryPath As Windows.Forms.Button
    Friend WithEvents TextBox_DatabaseSourceExportCloudDirectoryInfo As Windows.Forms.TextBox
    Friend WithEvents Button_DatabaseSourceSelectExportCloudDirectoryPath As Windows.Forms.Button
    Friend WithEvents PictureBox_DatabaseSourceExportCloudDirectory As Windows.Forms.PictureBox
    Friend WithEvents TextBox_DatabaseSourceExportCloudDirectoryPath As Windows.Forms.TextBox
    Friend WithEvents ToolStripDropDownButton_DocumentExportCloud As Windows.Forms.ToolStripDropDownButton
    ''' <summary>
    ''' The enable and disable entries are ToolStripMenuItem objects listed under the drop-down
    ''' button declared just above them.
    ''' </summary>
    Friend WithEvents ToolStripDropDownButton_DocumentExportCloudEnable As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton_DocumentExportCloudDisable As Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox_DatabaseSourceEncryptDocuments As Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator_PreviewE As Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel_SpireHint As Windows.Forms.ToolStripLabel

End Class
