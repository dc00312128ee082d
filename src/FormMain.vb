' Declares the main window's per-instance state and the controls it reacts to. The state is a tray
' mode, an array of URL strings, a memo counter with a fixed limit, and the last mouse button used
' on the tray. The controls are a tray context menu, menu items, grid columns, file dialogs and
' separators. Each control is held WithEvents, so any Handles clause naming it is attached to
' whatever object the field holds.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Private TrayMode As Program.ENUM_TRAY_MODE
    ''' <summary>
    ''' Holds Nothing until an array is assigned, so reading an element before then throws.
    ''' </summary>
    Private BcListURL() As String

#Disable Warning BC42105, BC42106, BC42107

    Private Const LIMIT_COUNTMEMO As Integer = 160
    ''' <summary>
    ''' Starts at 0 like any numeric field; its Long type is wider than the Integer type of
    ''' LIMIT_COUNTMEMO.
    ''' </summary>
    Private CountMemo As Long
    ''' <summary>
    ''' MouseButtons is a flags enum, so this starts as MouseButtons.None (0) until a button is
    ''' stored.
    ''' </summary>
    Private TrayMouseButton As System.Windows.Forms.MouseButtons

#Enable Warning BC42105, BC42106, BC42107

    ''' <summary>
    ''' Components added to this container can be disposed together through one Dispose call on it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Assigning a new object to a WithEvents field moves its Handles handlers to that object, and
    ''' assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents ベンチマーク閲覧ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents インストールフォルダ表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents データ保存フォルダ表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTray As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TsMenuVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsMenuTrayOut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemRangeTaskReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemTaskReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemTweet As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Image columns display an Image per cell, and text box columns show their cell value as text.
    ''' </summary>
    Friend WithEvents tENABLED As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents tSTATUS As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents tCOUNT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tSTOCK As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents tSITE As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents tTITLE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tPRICE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tCONDITION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tPERIOD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tTIMES As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tQUANT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tACTION As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents tINTERVAL As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents TsDropDownButtonFile As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TsMenuItemFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsMenuItemFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsMenuItemFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The two dialogs are separate objects, so a path chosen in one is not carried over to the
    ''' other.
    ''' </summary>
    Friend WithEvents DialogFileLoad As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DialogFileSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsMenuItemFileUseDefault As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsMenuShortcut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsMenuItemExtra As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsMenuItemImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsMenuItemExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsMenuItemNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeparatorJustOrder As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemJustOrder As System.Windows.Forms.ToolStripMenuItem
End Class
