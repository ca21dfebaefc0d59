Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents clmMobileno As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStrip8 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel9 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbtnFlash As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsBtnSign As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsBtnOutbox As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnAbort As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsddbtnMsgTemplate As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents txtSMSText As System.Windows.Forms.TextBox
    Friend WithEvents tsShorSMSh2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel7 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsShortSMSChar As System.Windows.Forms.ToolStripLabel

    Friend WithEvents tsShortSMSOptions As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsShortSMSFlash As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsShortSMSSign As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnGroups As System.Windows.Forms.Button
    Friend WithEvents optNumbers As System.Windows.Forms.RadioButton
    Friend WithEvents optGroups As System.Windows.Forms.RadioButton
    Friend WithEvents cmbCntGroup As System.Windows.Forms.ComboBox
    Friend WithEvents txtSMSRecipients As System.Windows.Forms.TextBox
    Friend WithEvents pnlContacts As System.Windows.Forms.Panel
    Friend WithEvents TblLayoutContacts As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lstCntGrp As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsCntAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsCntEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsCntDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsCntGrpEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsCntGrpDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents lstCnt As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlOutbox As System.Windows.Forms.Panel
    Friend WithEvents tsOutbox As System.Windows.Forms.ToolStrip
    Friend WithEvents tslblOutbox As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsBtnForward As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsBtnDelete As System.Windows.Forms.ToolStripButton

End Class
