' Load handler for the expenses form: it empties the shared node arrays, feeds each lookup combo a
' query, colours the command buttons and decides whether the price and unit inputs are shown. It
' then builds the tree and the grids and fills the year and month pickers, setting the from and
' main year boxes to the current year.
Partial Public Class frmExpenses
    Inherits System.Windows.Forms.Form

    Public Sub frmExpenses_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim X As Integer
        Dim M As Object
        FormValidate(Me)


        ' An upper bound of -1 gives the five parallel node arrays zero elements, so Preserve
        ' keeps nothing and each load starts with no nodes.
        nodesCount = -1
        ReDim Preserve nodesID(nodesCount)
        ReDim Preserve nodesParentID(nodesCount)
        ReDim Preserve nodesText(nodesCount)
        ReDim Preserve nodesCode(nodesCount)
        ReDim Preserve UnodesCode(nodesCount)

        State()
        LoadCombo(cmbPMode, "PAYMENT_MODES", "select modeId as code,mode as name from PAYMENT_MODES", "-Select-", 0)
        LoadCombo(secmbPMode, "PAYMENT_MODES", "select modeId as code,mode as name from PAYMENT_MODES", "-Select-", 0)
        LoadCombo(seCmbStatus, "PAYMENT_STATUS", "select payment_statusId as code,payment_status as name from PAYMENT_STATUS", "-Select-", 0)
        LoadCombo(cmbStatus, "PAYMENT_STATUS", "select payment_statusId as code,payment_status as name from PAYMENT_STATUS", "-Select-", 0)
        LoadComboAdd(cmbSupplier, "Suppliers", "select SupId as code,Sup_name as name from Suppliers", "-Select-", "-Add New-", 0)
        LoadCombo(seCmbSupplier, "Suppliers", "select SupId as code,Sup_name as name from Suppliers", "-Select-", 0)
        ' Only the employee ids in Doctors_Ava.allEmp are listed; that text is placed directly
        ' inside the IN clause, and rows are sorted by first name plus last name.
        LoadCombo(Me.CmbseDoctor, "EMPLOYEES", "select empId as code,EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname as name from EMPLOYEES where employees.empId in(" & Doctors_Ava.allEmp & ")  order by EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname", "-Select-", 0)
        cmdSave.Enabled = True
        cmdEdit.Enabled = False
        cmdClear.BackColor = cmd_clear
        cmdSave.BackColor = cmd_save
        cmdEdit.BackColor = cmd_edit
        cmdprintbal.BackColor = cmd_close
        cmdDelete.BackColor = cmd_delete
        cmdSearch.BackColor = cmd_search
        cmdPrint.BackColor = cmd_print
        cmdAdd.BackColor = cmd_save
        cmdprintbal.BackColor = cmd_print
        ApplyFormat(dtpDate)
        ApplyFormat(dtpFrom)
        ApplyFormat(dtpTo)

        ' When fromOut is set, price takes the paid amount and units is fixed at 1, and then both
        ' boxes and their labels are hidden.
        If fromOut = True Then
            txtPrice.Text = txtPaid.Text
            txtPrice.Visible = False
            txtUnits.Text = "1"
            txtUnits.Visible = False
            Label2.Visible = False
            Label3.Visible = False
            Label31.Visible = False
            Label30.Visible = False
        Else
            txtPrice.Visible = True
            txtUnits.Visible = True
            Label2.Visible = True
            Label3.Visible = True
            Label31.Visible = True
            Label30.Visible = True
        End If
        ' The tree is filled only after the node arrays were emptied above.
        Fill_TreeView(tvExpenses)
        dropEmp()
        subGridView(0)
        subExpGridView()
        Button2.BackColor = cmd_print
        cmdGraph.BackColor = cmd_print
        cmdGRYear.BackColor = cmd_print

        cmbYear.Items.Clear()
        ' If StYear is N, cmbYear and cmbYearFrom list N to N+19, while cmbYearTo lists N+1 to
        ' N+20.
        For X = 0 To 19 Step 1

            cmbYear.Items.Add(StYear + X)
        Next

        For X = 0 To 19 Step 1

            cmbYearFrom.Items.Add(StYear + X)
        Next

        For X = 0 To 19 Step 1

            cmbYearTo.Items.Add(StYear + 1 + X)

        Next

        cmbMonth.Items.Clear()
        ' M is declared Object, so CInt turns it into the Integer that MonthName needs, giving 1
        ' to 12.
        For M = 1 To 12
            cmbMonth.Items.Add(MonthName(CInt(M)))
        Next

        For M = 1 To 12
            cmbMonthTo.Items.Add(MonthName(CInt(M)))
        Next

        ' Each combo first gets index 0 selected, and then the from and main year boxes are set to
        ' the current year as text.
        cmbYear.SelectedIndex = 0
        cmbMonth.SelectedIndex = 0
        cmbMonthTo.SelectedIndex = 0
        cmbYearFrom.SelectedIndex = 0
        cmbYearTo.SelectedIndex = 0

        cmbYearFrom.Text = ""
        cmbYearFrom.Text = Date.Today.Year.ToString
        cmbYear.Text = ""
        cmbYear.Text = Date.Today.Year.ToString
        ApplyFormat(dtpDate)
        ApplyFormat(dtpFrom)
        ApplyFormat(dtpTo)

    End Sub
End Class
