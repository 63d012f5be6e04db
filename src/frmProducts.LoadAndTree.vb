Partial Public Class frmProducts
    Inherits System.Windows.Forms.Form

#Region "Variables"
    'here counter start from 0
    'now let's define the variables representing information related to each node

    'this variable helps us in case of recursive tree builidng for easier
    'fetching of items related to some node
#End Region

    Private Sub frmProducts_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' frmOpen marks that this form was opened from another screen. It is reset after the
        ' refresh so a later close does not refresh again.
        If frmOpen = True Then
            If Frm_Enum = FormName.Expenses Then

                frmExpenses.WindowState = FormWindowState.Normal
                ' The supplier lists are emptied and reloaded so the calling screen shows
                ' suppliers as they are now.
                frmExpenses.cmbSupplier.Items.Clear()
                frmExpenses.seCmbSupplier.Items.Clear()
                LoadComboAdd(frmExpenses.cmbSupplier, "Suppliers", "select SupId as code,Sup_name as name from Suppliers", "-Select-", "-Add New-")
                LoadCombo(frmExpenses.seCmbSupplier, "Suppliers", "select SupId as code,Sup_name as name from Suppliers", "-Select-")
                frmExpenses.subExpGridView()
            ElseIf Frm_Enum = FormName.Purchase Then
                frmPurchases.WindowState = FormWindowState.Normal
                frmPurchases.cmbProduct.Items.Clear()
                frmPurchases.cmbSeProduct.Items.Clear()

                LoadComboAdd(frmPurchases.cmbProduct, "Products", "SELECT Products.Product_Id AS code, Products.Item_Name AS Name FROM Products", "-Select-", "-Add New-")
                LoadCombo(frmPurchases.cmbSeProduct, "Products", "SELECT Products.Product_Id AS code, Products.Item_Name  AS Name FROM Products", "-Select-")
            ElseIf Frm_Enum = FormName.Prescription Then
                PatientPrescription.WindowState = FormWindowState.Normal
                PatientPrescription.gridViewDia()
            End If
            frmOpen = False
        End If
    End Sub

    Private Sub frmExpenses_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ApplyFormat(dtpFrom)
        ApplyFormat(DtpManu)
        ApplyFormat(dtpTo)
        cmdSave.Enabled = True
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
        FormValidate(Me)
        cmdClear.BackColor = colors.cmd_clear
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        cmdclose.BackColor = colors.cmd_close
        cmdDelete.BackColor = colors.cmd_delete
        cmdSearch.BackColor = colors.cmd_search
        cmdPrint.BackColor = colors.cmd_print
        ' Fill_TreeView appends to the node arrays from this counter, so it must be -1 before the
        ' tree is filled.
        nodesCount = -1
        State()
        LoadComboAdd(cmbSupplier, "Suppliers", "select SupId as code,Sup_name as name from Suppliers", "-Select-", "-Add New-")
        LoadCombo(seCmbSupplier, "Suppliers", "select SupId as code,Sup_name as name from Suppliers", "-Select-")
        LoadCombo(CmbManufacturer, "Manufacturer", "select Manufacturer_Id as code,Manufacturer as name from Manufacturer Order by Manufacturer", "-Select-")
        LoadCombo(CmbSeManufacturer, "Manufacturer", "select Manufacturer_Id as code,Manufacturer as name from Manufacturer Order by Manufacturer", "-Select-")
        Fill_TreeView(tvExpenses)
        clearMe()
        SubProduct()
    End Sub


    Private Sub Fill_TreeView(ByVal tree As TreeView)
        Dim catCodes As Object

        State()
        cmd.CommandText = "SELECT catId, exp_parentId,exp_code ,[exp_name] FROM Pharmacy_CATEGORY ORDER BY catId"
        Dr = cmd.ExecuteReader


        Do While Dr.Read

            'let's assume that the record related to parent node has a catId value higher than its parent catId (even though records related to child nodes are sorted by their ID in the team table)
            nodesCount += 1
            'finally let's fill the arrays
            ReDim Preserve nodesID(nodesCount)
            nodesID(nodesCount) = Dr("catId")
            ReDim Preserve nodesParentID(nodesCount)
            nodesParentID(nodesCount) = Dr("exp_parentId")

            ReDim Preserve nodesText(nodesCount)
            nodesText(nodesCount) = Dr("exp_name")

            Dim catCode As String = ""
            Dim SucatCode As String = ""
            catCode = Dr("exp_code").ToString
            ' Each space-separated segment loses its "|" separators. With more than one segment,
            ' every segment, including the last, is followed by a space. Example: "0|2 1|0" gives
            ' "02 10 ", while a single "0|2" gives "02" with no space.
            For Each Index As String In catCode.Split(" ")

                For Each item As String In Index.Split("|")

                    SucatCode = SucatCode + item

                Next
                If catCode.Split(" ").Length = 1 Then

                Else
                    SucatCode = SucatCode + " "
                End If

            Next
            ReDim Preserve catCodes(nodesCount)
            catCodes(nodesCount) = catCode
            ReDim Preserve nodesCode(nodesCount)
            nodesCode(nodesCount) = SucatCode
        Loop

        cn.Dispose()

        'now let's build the tree
        tree.BeginUpdate()
        tree.Nodes.Clear()
        'let's build the tree
        RecurTree(tree, Nothing, 0)
        tree.EndUpdate()
        tree.ExpandAll()

    End Sub
    ''' <summary>
    ''' Adds as children of parentNode every record whose exp_parentId equals parentID. Records with
    ''' parent 0 become top-level nodes; a record whose parent matches no loaded catId is never
    ''' shown. Parent links must not loop back on themselves, or this recursion never ends.
    ''' </summary>
    Private Sub RecurTree(ByVal tree As TreeView, ByVal parentNode As TreeNode, ByVal parentID As Integer)

        Dim i As Integer
        Dim childNode As TreeNode

        'let's search all items, that refer to parentID as their parent item
        For i = 0 To nodesCount
            'if parentIDArray(i) contains parentID's value, then
            If nodesParentID(i) = parentID Then
                'let's create a new tree node
                childNode = New TreeNode(nodesText(i))
                'and populate it with corresponding information
                'and let's check whether there are further child nodes related to current child node
                RecurTree(tree, childNode, nodesID(i))
                'if there is no node related to current node, then let's add it as a new node
                If parentNode Is Nothing Then
                    ' Siblings are added in the order rows were read, so a node's Index, and the
                    ' position code saved from it, follows the reader's row order.
                    tree.Nodes.Add(childNode)
                Else
                    'if there is a node related to current node, then let's add it as its sub node
                    parentNode.Nodes.Add(childNode)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Builds the position code of a node as space-separated "level|index" pairs, root first, each
    ''' pair prepended while walking up the parents. Example: a node at index 3 under a level-1 node
    ''' at index 0 under root index 2 gives "0|2 1|0 2|3".
    ''' </summary>
    Private Function getAllParentsCode(ByVal SelecNode As TreeNode) As String
        Dim vSelecNode As String
        Dim ParentNode As String

        vSelecNode = ""
        ParentNode = ""
        Do

            ' The walk stops at the root, so the root pair has no leading space and the whole
            ' string has none.
            If SelecNode.Level = 0 Then
                vSelecNode = SelecNode.Level & "|" & SelecNode.Index & "" & vSelecNode
                Exit Do
            Else
                vSelecNode = " " & SelecNode.Level & "|" & SelecNode.Index & "" & vSelecNode
                SelecNode = SelecNode.Parent

            End If
        Loop While SelecNode.Level >= 0

        Return vSelecNode
    End Function


    Private Sub tvExpenses_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvExpenses.NodeMouseClick
        ' Exp_Code is set only here, from the clicked node's position in the tree.
        catName.Text = e.Node.Text
        Exp_Code = getAllParentsCode(e.Node)
        ' A category is now chosen, so the category error is cleared and the tree is hidden until
        ' it is opened again.
        errProviderCat.Clear()
        tvExpenses.Visible = False
    End Sub

End Class
