' Declares the controls and the private state of a Windows Forms main window: menu and toolbar
' items, a status strip with labels, picture boxes and panels, a popup notifier field, a label and
' a forms timer. Each control is held in a WithEvents field, so methods of this class can receive
' its events through Handles clauses. The plain fields after the controls keep flags and counters
' alive between events, since values in handler locals are lost when the handler returns. The
' class also imports InternetGetConnectedStateEx from wininet.dll, which fills a flags integer and
' writes a connection name into the by-reference string buffer, returning nonzero when Windows
' reports an internet connection.
Option Explicit On

Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one detaches the
    ''' Handles-bound handlers from the old instance and attaches them to the new one, and setting a
    ''' field to Nothing stops its events reaching this form.
    ''' </summary>
    Friend WithEvents StatusBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The field name says menu item, but the type is a separator, so check the declared type
    ''' rather than the name before using a numbered item.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PharmacyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DispenseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PharmacyCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestoreDataBaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Unlike the separators numbered 1, 2 and 5, this numbered item is a real ToolStripMenuItem
    ''' that can hold a Click handler and child items.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileHorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReturnsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeniticToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Visual Basic identifiers ignore case, so a new member named ToolStripSeparator would clash
    ''' with this field.
    ''' </summary>
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PasteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PN As PopupNotifier
    Friend WithEvents ProfitLossToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EventsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseLocation As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MastersToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatientsToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClinicDataToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PicPur As System.Windows.Forms.PictureBox
    Friend WithEvents PicRet As System.Windows.Forms.PictureBox
    Friend WithEvents PnlApp As System.Windows.Forms.Panel
    Friend WithEvents PicApp As System.Windows.Forms.PictureBox
    Friend WithEvents PicEvent As System.Windows.Forms.PictureBox
    Friend WithEvents PicFollow As System.Windows.Forms.PictureBox
    Friend WithEvents PnlPat As System.Windows.Forms.Panel
    Friend WithEvents PicPat As System.Windows.Forms.PictureBox
    Friend WithEvents PicPres As System.Windows.Forms.PictureBox
    Friend WithEvents PicMid As System.Windows.Forms.PictureBox
    Friend WithEvents PicPhoto As System.Windows.Forms.PictureBox
    Friend WithEvents PicReminder As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' This field shares its type's name, and inside the class the bare name resolves to the field,
    ''' which is why the type is written fully qualified.
    ''' </summary>
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RegisterProductToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The full qualification is needed because System.Threading, imported above, also defines a
    ''' Timer class. This forms timer raises Tick on the UI thread, so its handler can touch
    ''' controls directly without Invoke.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Lfree As System.Windows.Forms.Label
    Friend WithEvents CheckForUpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MySerialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Class-level Dim makes these fields Private. They start as False, 0 or Nothing until some
    ''' code assigns them.
    ''' </summary>
    Dim Showme As Boolean
    Dim Hideme As Boolean
    Dim I As Integer
    Dim B As Integer
    ''' <summary>
    ''' A Byte holds only 0 to 255, and with the default overflow checks, adding 1 to 255 throws
    ''' OverflowException instead of wrapping to 0.
    ''' </summary>
    Dim Flash As Byte
    Dim Counter As Integer
    Dim poup As Integer
    ''' <summary>
    ''' Unlike its neighbours, this field is Public, so other code holding a reference to this form
    ''' can read or change it.
    ''' </summary>
    Public Delay As Integer
    Dim birth As Boolean
    '-- determine the connection type --'
    Dim sConnType As String

    '-- declare function with a by reference string --'
    Private Declare Function InternetGetConnectedStateEx Lib "wininet.dll" Alias "InternetGetConnectedStateEx" _
        (ByRef lpdwFlags As Integer, _
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> _
        ByRef lpszConnectionName As String, _
        ByVal dwNameLen As Integer, ByVal dwReserved As Integer) As Integer
End Class
