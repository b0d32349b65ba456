Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabPage_ContentLinkNoTarget As TabPage
    Friend WithEvents ToolStripMenuItem_DocumentViewLevelSecret As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DocumentViewLevelConfidential As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DocumentViewLevelInternal As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DocumentViewLevelExternal As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DocumentViewLevelOfficial As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DocumentColorRed As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DocumentColorYellow As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DocumentColorGreen As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DocumentColorCyan As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DocumentColorMagenta As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DocumentHiddenFalse As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DocumentHiddenTrue As ToolStripMenuItem
    Friend WithEvents ImageList_TreeViewUsers As ImageList
    Friend WithEvents ToolStripButton_ToolBarIconInfo As ToolStripButton
    Friend WithEvents OpenFileDialog_AddLicence As OpenFileDialog
    Friend WithEvents ToolStripContainer_ContentUser As ToolStripContainer
    Friend WithEvents ToolStrip_ContentUser As ToolStrip
    Friend WithEvents ToolStripTextBox_UserName As ToolStripTextBox
    Friend WithEvents ToolStripSeparator_UserAccesslevelA As ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton_UserViewLevel As ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem_UserViewLevelSecret As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_UserViewLevelConfidential As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_UserViewLevelInternal As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_UserViewLevelExternal As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_UserViewLevelOfficial As ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton_UserAccessLevel As ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem_UserAccessLevelAdministrator As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_UserAccessLevelManager As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_UserAccessLevelViewer As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator_UserAccesslevelB As ToolStripSeparator
    Friend WithEvents GroupBox_UserPasswordChange As GroupBox
    Friend WithEvents TableLayoutPanel_UserChangePassword As TableLayoutPanel
    Friend WithEvents TextBox_UserNewPasswordRepeat As TextBox
    Friend WithEvents Label_UserOldPassword As Label
    Friend WithEvents TextBox_UserNewPassword As TextBox
    Friend WithEvents Label_UserNewPassword As Label
    Friend WithEvents TextBox_UserOldPassword As TextBox
    Friend WithEvents Label_UserNewPasswordRepeat As Label
End Class
