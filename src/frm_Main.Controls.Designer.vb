Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents Item_4 As ToolStripMenuItem
    Friend WithEvents Item_5 As ToolStripMenuItem
    Friend WithEvents Item_6 As ToolStripMenuItem
    Friend WithEvents btn_OS_Info As Button
    Friend WithEvents btn_LiveUpdate As Button
    Friend WithEvents WSH_00_KB_ID As DataGridViewTextBoxColumn
    Friend WithEvents WSH_01_InstalledOn As DataGridViewTextBoxColumn
    Friend WithEvents WSH_02_SB_ID As DataGridViewTextBoxColumn
    Friend WithEvents WSH_03_Severity As DataGridViewTextBoxColumn
    Friend WithEvents WSH_04_Title As DataGridViewTextBoxColumn
    Friend WithEvents WSH_05_Description As DataGridViewTextBoxColumn
    Friend WithEvents WSH_06_SupportURL As DataGridViewTextBoxColumn
    Friend WithEvents WSH_07_DownloadSize As DataGridViewTextBoxColumn
    Friend WithEvents WSH_08_Date As DataGridViewTextBoxColumn
    Friend WithEvents WSH_09_Operation As DataGridViewTextBoxColumn
    Friend WithEvents WSH_10_ResultCode As DataGridViewTextBoxColumn
    Friend WithEvents WSH_11_ServerSelection As DataGridViewTextBoxColumn
    Friend WithEvents WSH_12_UninstallationNotes As DataGridViewTextBoxColumn
    Friend WithEvents WSH_13_ClientApplicationID As DataGridViewTextBoxColumn
    Friend WithEvents WSH_14_ServiceID As DataGridViewTextBoxColumn
    Friend WithEvents WSH_15_UninstallationSteps As DataGridViewTextBoxColumn
    Friend WithEvents WSH_16_Size4Sort As DataGridViewTextBoxColumn
    Friend WithEvents WSH_17_Keys4Sort As DataGridViewTextBoxColumn
    Friend WithEvents btn_Manual As Button
    Friend WithEvents btn_Show_Summary As Button
    Friend WithEvents chk_Hidden_WinDefender As CheckBox
    Friend WithEvents lbl_Top_WSHCount As Label
    Friend WithEvents lbl_Top_HiddenCount As Label
    Friend WithEvents dgv_WMI As DataGridView
    Friend WithEvents WMI_HotFixID As DataGridViewTextBoxColumn
    Friend WithEvents WMI_Caption As DataGridViewTextBoxColumn
    Friend WithEvents WMI_Description As DataGridViewTextBoxColumn
    Friend WithEvents WMI_ServicePackInEffect As DataGridViewTextBoxColumn
    Friend WithEvents WMI_InstalledOn As DataGridViewTextBoxColumn
    Friend WithEvents WMI_InstalledBy As DataGridViewTextBoxColumn
    Friend WithEvents WMI_Status As DataGridViewTextBoxColumn
    Friend WithEvents btn_Bravelor As System.Windows.Forms.Button
End Class
