' Handles a dispensing screen. On load and on every reset it fills the product and doctor lists,
' reads the numbering mode and prefix from the setup table, generates the next dispense number and
' rebuilds the temporary line grid. Each query first calls State() and then runs on the shared cmd
' and Dr objects. Fill_TreeView copies the category table into four parallel arrays, and RecurTree
' turns them into nested tree nodes by matching parent ids, starting from 0. getAllParentsCode
' describes a node's position as level/index pairs from the root down.
Imports System.Data.SqlClient
Partial Public Class frmDispense
    Inherits System.Windows.Forms.Form

    Friend WithEvents TxtPpaid As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents TxtInv As System.Windows.Forms.TextBox
    Friend WithEvents cmbScrTypeB As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cmbDoctor As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbseDoctor As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents PnlPay As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblptype As System.Windows.Forms.Label
    Friend WithEvents lblpBalance As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents lblppaid As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents lblPamount As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents cmbpinvoice As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents GrdPay As System.Windows.Forms.DataGridView
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cmbsegroupby As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TxtTax As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    ' Category rows read by Fill_TreeView; nodesCount is the next free index.
    Private nodesCount As Integer
    ''' <summary>
    ''' The arrays are parallel: index i in each of them describes the same category row, in catId
    ''' order.
    ''' </summary>
    Private nodesID() As Integer
    Private nodesParentID() As Integer
    Private nodesText() As String
    Private nodesCode() As String
    ''' <summary>
    ''' Clearme sets this back to 0.
    ''' </summary>
    Private fload5 As Integer = 0

    ''' <summary>
    ''' InitializeComponent creates the controls; the lists that follow an order's lines while it
    ''' is edited (EditPro, PBefor, PAfter, PTempId) start empty.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        EditPro = New ArrayList
        PBefor = New ArrayList
        PAfter = New ArrayList
        PTempId = New ArrayList
    End Sub

    Private Sub frmInvoice_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Normalizeall()
    End Sub
    Private Sub frmInvoice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call FormValidate(Me)
        cmdClear.BackColor = cmd_clear
        cmdSave.BackColor = cmd_save
        cmdEdit.BackColor = cmd_edit
        ' cmdPrintStock is coloured twice, so the later cmd_print colour is the one that stays.
        cmdPrintStock.BackColor = cmd_close
        cmdDelete.BackColor = cmd_delete
        CmdSearch.BackColor = cmd_search
        Button1.BackColor = cmd_print
        Button2.BackColor = cmd_print
        cmdPrint.BackColor = cmd_print
        cmdPrintStock.BackColor = cmd_print

        Call LoadComboAdd(cmbProduct, "Products", "SELECT Products.Product_Id AS code, Products.Item_Name AS Name FROM Products", "-Select-", "-Add New-", 0)
        ' Doctors_Ava.allEmp is pasted into the IN clause, so it must be a non-empty,
        ' comma-separated list of numeric ids for the SQL to parse. Employees with designation 2
        ' are left out.
        Call LoadComboAdd(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & Doctors_Ava.allEmp & ")  order by emp_firstname", "-Select-", "-Add New-", 0)
        ' The search combo runs the same doctor query but has no "-Add New-" entry.
        Call LoadCombo(cmbseDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & Doctors_Ava.allEmp & ") order by emp_firstname", "-Select-", 0)
        State()

        cmd.CommandText = "select * from setup"
        Dr = cmd.ExecuteReader
        ' Read moves to the first row, and HasRows then tells whether the setup table has any row
        ' at all.
        Dr.Read()

        If Dr.HasRows Then
            Try
                Gd_Dispense_File_No = CInt(Dr("setup_Dispense_file_no"))
                Gs_Dispense_File_Prefix = CStr(Dr("setup_Dispense_file_prefix"))

            Catch ex As Exception
                ' If the number conversion fails, the prefix line never runs, so only the prefix
                ' is cleared and Gd_Dispense_File_No keeps its earlier value.
                Gs_Dispense_File_Prefix = ""

            End Try
        Else

            ' With no setup row, numbering falls back to FileNoNone with an empty prefix.
            Gd_Dispense_File_No = FileNoType.FileNoNone
            Gs_Dispense_File_Prefix = ""
        End If

        ' Users can type the dispense number only when the setup mode is manual.
        txtinvoice.Enabled = (Gd_Dispense_File_No = FileNoType.FileNoManual)

        ' The generator is given the Dispense table, its Dispense_number column, the mode and the
        ' prefix.
        txtinvoice.Text = Gfn_GenerateFileNo("Dispense", "Dispense_number", Gd_Dispense_File_No, Gs_Dispense_File_Prefix)
        DropTemp()
        TempGrid()
        SubDispense()
        txtTempTotal.Text = "0"
        Call CL_DateFormat(dtpDate)

        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
        ' Setting SelectedIndex to 0 throws ArgumentOutOfRangeException if the combo has no items,
        ' so these lists must be filled before this point.
        cmbScrType.SelectedIndex = 0
        cmbsegroupby.SelectedIndex = 0
        Call ApplyFormat(dtpDate)
        Call ApplyFormat(dtpFrom)
        Call ApplyFormat(dtpTo)

    End Sub


    Private Sub Fill_TreeView(ByVal tree As TreeView)
        'Reading data from table to arrays
        State()

        cmd.CommandText = "SELECT catId, exp_parentId,exp_code ,[exp_name] FROM Pharmacy_CATEGORY ORDER BY catId"
        dr = cmd.ExecuteReader
        While dr.Read
            ' Each row grows every array by one slot. With three rows, the arrays end with length
            ' 3 and nodesCount is 3.
            ReDim Preserve nodesID(nodesCount)
            nodesID(nodesCount) = CInt(dr("catId"))

            ReDim Preserve nodesParentID(nodesCount)
            ' CInt throws on a NULL parent id, so every category needs a parent id. Rows with 0
            ' become top-level nodes.
            nodesParentID(nodesCount) = CInt(dr("exp_parentId"))

            ReDim Preserve nodesText(nodesCount)
            nodesText(nodesCount) = CStr(dr("exp_name"))
            ReDim Preserve nodesCode(nodesCount)
            nodesCode(nodesCount) = CStr(dr("exp_code"))
            nodesCount = nodesCount + 1
        End While
        cn.Dispose()
        'Refreshing TreeView control with tree
        tree.BeginUpdate()
        tree.Nodes.Clear()
        ' Starting with no parent node and parent id 0 makes every row whose exp_parentId is 0 a
        ' root of the tree.
        RecurTree(tree, Nothing, 0)
        tree.EndUpdate()
        tree.ExpandAll()
    End Sub
    'Recursive procedure for adding nodes to TreeView control
    Private Sub RecurTree(ByVal tree As TreeView, ByVal parentNode As TreeNode, ByVal parentID As Integer)
        Dim i As Integer
        Dim childNode As TreeNode
        ' Each call scans all nodesCount rows. A row is shown only if its chain of parents reaches
        ' 0, and the parent links must not form a cycle, or the recursion never ends.
        For i = 0 To nodesCount - 1
            If nodesParentID(i) = parentID Then
                childNode = New TreeNode(nodesText(i))
                ' A child's subtree is built before the child is attached, and siblings keep the
                ' catId order of the query.
                RecurTree(tree, childNode, nodesID(i))
                If parentNode Is Nothing Then
                    tree.Nodes.Add(childNode)
                Else
                    parentNode.Nodes.Add(childNode)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Walks from the node up to the root, putting each level and index in front of the string.
    ''' Example: a level-2 node at index 1, under a level-1 node at index 0, under root index 3,
    ''' gives "03 10 21".
    ''' </summary>
    Private Function getAllParentsCode(ByVal SelecNode As Windows.Forms.TreeNode) As String
        Dim str As String = ""
        Dim ch As String = ""
        Do While (SelecNode.Level >= 0)
            If SelecNode.Level = 0 Then
                str = SelecNode.Level & "" & SelecNode.Index & "" & str
                Exit Do
            Else
                str = " " & SelecNode.Level & "" & SelecNode.Index & "" & str
            End If

            SelecNode = SelecNode.Parent
        Loop
        Return str
    End Function

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click

        ' Clearme already drops and rebuilds the temporary grid. The steps after it also put
        ' txtTempTotal back to "0", because Clearme leaves it blank, and they unlock the entry
        ' controls and grid editing that viewing a saved record may lock.
        Call Clearme()
        DropTemp()
        TempGrid()
        txtTempTotal.Text = "0"
        dtpDate.Enabled = True
        TextBox1.Enabled = True
        cmbProduct.Enabled = True
        txtPaid.Enabled = True
        GRDT.ReadOnly = False
        TxtAmount.Enabled = True
        TxtPrice.Enabled = True
        LBLAdd.Enabled = True
        LBLRemove.Enabled = True
        Label8.Enabled = True

        Call ApplyFormat(dtpDate)
        Call ApplyFormat(dtpFrom)
        Call ApplyFormat(dtpTo)
        ' dtpFrom takes dtpDate's format after ApplyFormat has run on both.
        dtpFrom.Format = dtpDate.Format

    End Sub

    ''' <summary>
    ''' Resets every entry field to its starting value, clears the selected patient and rebuilds the
    ''' dispense number, using the same setup read as form load.
    ''' </summary>
    Private Sub Clearme()
        cmbProduct.SelectedIndex = 0
        fload5 = 0

        TxtTax.Text = ""
        cmbProduct.Enabled = True
        TextBox1.Enabled = True
        ' Setting patientid to 0 means no patient is selected.
        patientid = 0
        TextBox1.Text = ""
        Panel2.Visible = False
        cmbDoctor.SelectedIndex = 0
        LBLAdd.Text = "Add"
        cmbScrType.SelectedIndex = 0
        cmbScrTypeB.SelectedIndex = 0
        TxtPpaid.Text = ""

        txtavailable.Text = "0"
        TxtPrice.Text = "0"
        TxtAmount.Text = "0"
        txtTempTotal.Text = ""
        TxtTotal.Text = "0"
        txtfees.Text = "0"
        TxtInv.Text = "0"
        txtDiscount.Text = "0"
        TxtPpaid.Text = "0"
        txtPaid.Text = "0"
        txtNetFees.Text = "0"
        txtBalance.Text = "0"
        TxtBalanceB.Text = "0"

        txtStatus.Text = ""
        dtpDate.Value = Date.Today
        dtpFrom.Value = Date.Today
        dtpTo.Value = Date.Today
        cmdSave.Enabled = True
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
        DropTemp()

        cmbScrType.SelectedIndex = 0
        ' The entry group is shown and the balance group is hidden, which returns the form to
        ' new-entry layout.
        GroupBox4.Visible = True
        GrpBalance.Visible = False

        State()

        ' The setup is read again here so that a change to the numbering mode or prefix takes
        ' effect on the next new dispense.
        cmd.CommandText = "select * from setup"
        Dr = cmd.ExecuteReader
        Dr.Read()

        If Dr.HasRows Then
            Try
                Gd_Dispense_File_No = CInt(Dr("setup_Dispense_file_no"))
                Gs_Dispense_File_Prefix = CStr(Dr("setup_Dispense_file_prefix"))

            Catch ex As Exception
                Gs_Dispense_File_Prefix = ""

            End Try
        Else

            Gd_Dispense_File_No = FileNoType.FileNoNone
            Gs_Dispense_File_Prefix = ""
        End If

        txtinvoice.Enabled = (Gd_Dispense_File_No = FileNoType.FileNoManual)

        txtinvoice.Text = Gfn_GenerateFileNo("Dispense", "Dispense_number", Gd_Dispense_File_No, Gs_Dispense_File_Prefix)
        DropTemp()
        TempGrid()
        SubDispense()


        cmbsegroupby.SelectedIndex = 0
        cmdSave.Enabled = True
        Call FormValidate(Me)
        cmdDelete.Enabled = False
        cmdEdit.Enabled = False
        Call ApplyFormat(dtpDate)
        Call ApplyFormat(dtpFrom)
        Call ApplyFormat(dtpTo)
        ' Err.Clear resets the Visual Basic Err object, so no error value from earlier code is
        ' left behind after the reset.
        Err.Clear()

    End Sub


End Class
