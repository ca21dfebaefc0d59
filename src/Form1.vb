Imports System.Data.SqlClient
Imports System.Drawing.Design
Imports System.Windows.Forms.ControlPaint
Imports GsmComm.GsmCommunication
Imports GsmComm.PduConverter
Imports GsmComm.Interfaces
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Net
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tsbtnDelmsg As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtDynamicMsg As System.Windows.Forms.TextBox
    Friend WithEvents cmbColumns As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtERow As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSRow As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDynamicMsgPrev As System.Windows.Forms.TextBox
    Friend WithEvents chkPreview As System.Windows.Forms.CheckBox
    Friend WithEvents tsbtnSendDynamic As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnAbortDynamic As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tsbtnRptDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents clmRno As System.Windows.Forms.ColumnHeader
    Friend WithEvents tsddbDyMsgTemp As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmbFilterby As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents tsbtnsendOutbox As System.Windows.Forms.ToolStripButton
    Friend WithEvents splitCntOutbox As System.Windows.Forms.SplitContainer
    Friend WithEvents clmCate As System.Windows.Forms.ColumnHeader
    Friend WithEvents tsbtnOutAbort As System.Windows.Forms.ToolStripButton
    Friend WithEvents clmOutboxRno As System.Windows.Forms.ColumnHeader
    Friend WithEvents tsbtndySendOutbox As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A NotifyIcon that is not hidden or disposed can stay in the tray after the process exits,
    ''' until the mouse passes over it.
    ''' </summary>
    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon

    Dim nrSMS As MessageIndicationMode
    Dim info As IdentificationInfo
    Dim sinfo As SignalQualityInfo
    Dim binfo As BatteryChargeInfo
    Dim oinfo As OperatorInfo
    Dim adata As AddressData
    ''' <summary>
    ''' Array fields start as Nothing, so code that reads pdus before it is first assigned gets a
    ''' NullReferenceException.
    ''' </summary>
    Dim pdus() As OutgoingSmsPdu   'An array of messages.
    ''' <summary>
    ''' These threads run off the UI thread. Windows Forms controls may only be used from the thread
    ''' that created them, so any work these threads do on the controls above has to go through
    ''' Invoke or BeginInvoke. A Thread that has finished cannot be started again, so each run needs
    ''' a new instance assigned here.
    ''' </summary>
    Private tGroup As Thread
    Private tNumbers As Thread
    Private tRetry As Thread
    Private tSignal As Thread
    Private tDynamic As Thread
    Private threadOutbox As Thread
    Dim bAbort As Boolean  'set to stop the running send
    Dim smsTxt As String
    ''' <summary>
    ''' Starts at 0, a valid column index, so an unset value points at the first column rather than
    ''' failing.
    ''' </summary>
    Dim imobCol As Integer  'index of Mobile Column

    ''' <summary>
    ''' Starts at 0, which is neither direction, so no scrolling happens until it is set.
    ''' </summary>
    Private mintScrollDirection As Integer  'postive for down, negative for up
    Private mobjHoverItem As ListViewItem   ' to keep track of the item we are hovering over
    ''' <summary>
    ''' Integer fields start at 0, which is also the index of the first list item. So 0 alone cannot
    ''' mean "no saved hover position".
    ''' </summary>
    Private mintSavedHoverIndex As Integer ' for storing the location of the last index

    Private sDragSource As String  ' name of the list a drag started from
    ''' <summary>
    ''' Nothing until assigned. Taking its Length or indexing it before then throws
    ''' NullReferenceException.
    ''' </summary>
    Private myItems() As ListViewItem
    ''' <summary>
    ''' Nothing until a sort column is first set.
    ''' </summary>
    Dim m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' Nothing while no draft item has been picked.
    ''' </summary>
    Dim liDv As ListViewItem  'To Send Draft Sms
    Dim lvClm As Integer    ' to hold no.of columns in a lv

End Class
