' Maintains a tree of expense categories stored in the Cat_Test table, where each row's Exp_Code
' is its path from the root written as space-separated "level|index" segments, such as "0|2 1|0"
' for the first child of the third top-level category. Fill_TreeView loads the rows, ordered by
' CatId, into parallel arrays, and RecurTree builds the TreeView from them, so a node's position
' among its siblings follows CatId order. The code relies on that position matching the index in
' the node's code. Add, rename and delete recompute a clicked node's path with getAllParentsCode
' and look it up among the stored codes to find its row. A delete removes the whole branch and
' shifts later siblings and their descendants down by one index. After each change, nodesCount and
' the arrays are reset before reloading, because loading appends after the current count.
Imports System.Data.OleDb
Public Class frmExpensesCat
    Dim txtNameED As String
    Dim txtCategouryED As String
    Dim txtNodeCode As String
    ''' <summary>
    ''' Holds the last result of getNumberChildren, which counts from -1, so it ends as the number
    ''' of matching children minus one.
    ''' </summary>
    Dim no_Child As Integer = -1
    Dim newParentId As Integer = 0
    Dim newCode As String = ""
    Dim ParentOne As Boolean = False
    ''' <summary>
    ''' Set to 1 by cmdSave_Click (add a child) or 2 by cmdDelete_Click (delete a branch) before
    ''' getCode_ParentNodes runs; that method branches on it.
    ''' </summary>
    Dim OperationType As Integer = 0
    ''' <summary>
    ''' allBrothersId/allBrothersCode and ChangeBrothersId/ChangeBrothersCode are scratch arrays
    ''' filled by UpdateBrothersNode with the siblings of a deleted node and the subset that must be
    ''' renumbered.
    ''' </summary>
    Dim allBrothersId() As Integer
    Dim ChangeBrothersId() As Integer
    Dim allBrothersCode() As String
    Dim ChangeBrothersCode() As String
    ''' <summary>
    ''' Set when a node is clicked and cleared by cmdClear_Click and after a save; the Save, Edit
    ''' and Delete handlers act on it.
    ''' </summary>
    Dim SelectedNode As TreeNode
    ''' <summary>
    ''' Index of the last filled slot in the node arrays; -1 means empty. Fill_TreeView increments
    ''' it per row, so it must be reset to -1 before each reload or the rows are appended a second
    ''' time.
    ''' </summary>
    Dim nodesCount As Integer = -1
    ''' <summary>
    ''' nodesID, nodesParentID, nodesText, nodesCode and UnodesCode are parallel: slot i of each
    ''' describes the same Cat_Test row, in CatId order.
    ''' </summary>
    Dim nodesID() As Integer
    Dim nodesParentID() As Integer
    Dim nodesText() As String
    Dim nodesCode() As String
    Dim parentID As Integer
    ''' <summary>
    ''' Raw Exp_Code values exactly as stored; getCode_ParentNodes compares a node's computed path
    ''' against these to locate its row.
    ''' </summary>
    Dim UnodesCode() As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        tvExpenses.Nodes.Clear()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Applies the shared button colours and loads the tree; Delete stays disabled until a node is
    ''' clicked.
    ''' </summary>
    Private Sub frmExpensesCat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdClear.BackColor = cmd_clear
        cmdSave.BackColor = cmd_save
        cmdEdit.BackColor = cmd_edit
        cmdClose.BackColor = cmd_close
        cmdDelete.BackColor = cmd_delete

        Fill_TreeView(tvExpenses)

        FormValidate(Me)
        cmdDelete.Enabled = False
    End Sub
    ''' <summary>
    ''' Selecting a node enables the edit controls and shows the node's name for renaming, with its
    ''' parent's name shown as the category.
    ''' </summary>
    Private Sub tvExpenses_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvExpenses.NodeMouseClick
        SelectedNode = e.Node
        txtCategory.Enabled = False
        cmdAddCat.Enabled = False
        txtName1.Visible = True
        Label6.Visible = True
        cmdClear.Enabled = True
        cmdEdit.Enabled = True
        cmdSave.Enabled = True
        cmdDelete.Enabled = True
        Label2.Visible = True
        FormValidate(Me)
        ' A top-level node has no Parent, so reading Parent.Text throws and the Catch shows the
        ' literal "Clinic" as its category instead.
        Try
            txtName1.Text = e.Node.Text
            txtCategory.Text = e.Node.Parent.Text
            txtName.Text = ""
        Catch ex As Exception
            txtName1.Text = e.Node.Text
            txtCategory.Text = "Clinic"
            txtName.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the Exp_Code a node should have from its tree position. For a node at index 1 whose
    ''' parent is at index 0 under the top-level node at index 2, the result is "0|2 1|0 2|1".
    ''' </summary>
    Private Function getAllParentsCode(ByVal SelecNode As TreeNode) As String
        Dim arrCodes() As String
        Dim Parents As String = ""
        Dim oneParent As String = ""
        ' Walks up one parent at a time, prepending " level|index", and stops at level 0, which is
        ' prepended without a leading space so the code never starts with a space.
        While SelecNode.Level >= 0
            If SelecNode.Level = 0 Then
                Parents = SelecNode.Level & "|" & SelecNode.Index & "" & Parents
                Exit While
            Else
                Parents = " " & SelecNode.Level & "|" & SelecNode.Index & "" & Parents
                SelecNode = SelecNode.Parent
            End If
        End While
        getAllParentsCode = Parents
    End Function
    ''' <summary>
    ''' Finds the stored row whose code equals the selected node's path. It then adds a child
    ''' (OperationType 1) or deletes the branch (OperationType 2). If no code matches, the index
    ''' runs past UnodesCode and the select-first message is shown. A NullReferenceException
    ''' from a missing node is passed on to the caller, which shows its own message.
    ''' </summary>
    Private Sub getCode_ParentNodes(ByVal ParentOne As Boolean, ByVal ChildNode As TreeNode)
        Dim strArray() As String
        Try
            ' The path lookup below depends on UnodesCode being filled by an earlier
            ' Fill_TreeView.
            State()

            Dim allParCode As String = getAllParentsCode(ChildNode)
            Dim index As Integer = 0
            Dim UnnodesCode As String = ""
            Dim flag As Boolean = False
            ' Scans UnodesCode until an entry equals the path. With no match the index runs past
            ' the end, and the resulting IndexOutOfRangeException is turned into the select-first
            ' message.
            While flag = False
                UnnodesCode = UnodesCode(index)
                If UnnodesCode.Equals(allParCode) Then
                    If OperationType = 1 Then
                        ' The matched row becomes the new child's parent. getNewNodeCode must run
                        ' here, before the arrays are reset, because it counts children in
                        ' nodesParentID.
                        newParentId = nodesID(index)
                        newCode = getNewNodeCode(UnnodesCode, newParentId)
                        ' Empties the node arrays so the Fill_TreeView calls below reload them
                        ' from scratch.
                        nodesCount = -1
                        ReDim Preserve nodesID(nodesCount)
                        ReDim Preserve nodesCode(nodesCount)
                        ReDim Preserve nodesParentID(nodesCount)
                        ReDim Preserve UnodesCode(nodesCount)

                        State()
                        Sql = "Select * from Cat_Test"
                        cmd.CommandText = Sql
                        Dr = cmd.ExecuteReader
                        If Dr.HasRows Then

                        Else

                        End If
                        Dr.Close()

                        If Trim(txtCategory.Text).Equals("") Then
                            MsgBox("Please Enter the Category Data ", MsgBoxStyle.Information, Clinic)
                            Exit Sub
                        ElseIf Trim(txtName.Text = "") Then
                            MsgBox("Please Enter the Sub Category Data ", MsgBoxStyle.Information, Clinic)
                            tvExpenses.Nodes.Clear()
                            Fill_TreeView(tvExpenses)
                            txtName.Text = ""
                            txtName.Visible = False
                            Label5.Visible = False
                            clearMe()
                            Exit Sub
                        Else
                            ' Inserts the child with the computed code and the selected row's
                            ' CatId as its parent; the name and code are passed as OleDb
                            ' positional parameters in the order they are added.
                            Sql = "Insert into Cat_Test(Exp_Code,Exp_Name,Exp_ParentId,Exp_status) values(?,?," & newParentId & ",1)"
                            cmd.CommandText = Sql
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("?", newCode)
                            cmd.Parameters.AddWithValue("?", Trim(txtName.Text))
                            cmd.ExecuteNonQuery()
                            cmd.Parameters.Clear()
                            tvExpenses.Nodes.Clear()
                            Fill_TreeView(tvExpenses)
                            txtName.Text = ""
                            txtName.Visible = False
                            Label5.Visible = False
                            clearMe()
                        End If

                    ElseIf OperationType = 2 Then

                        ' In the delete branch newParentId holds the deleted node's own CatId, and
                        ' newParentCode holds the CatId of its parent.
                        newParentId = nodesID(index)

                        Dim newParentCode As Integer = nodesParentID(index)

                        ' The " %" pattern matches only codes that continue with another segment,
                        ' so deleting "0|1" catches "0|1 1|0" but not the sibling "0|10".
                        Sql = "Select CatId from Cat_Test where Exp_Code = '" & UnnodesCode & "' or Exp_Code like '" & UnnodesCode & " %'"
                        cmd.CommandText = Sql
                        Dr = cmd.ExecuteReader
                        Dim categoryarr As New ArrayList
                        If Dr.HasRows Then
                            While Dr.Read()
                                categoryarr.Add(CInt(Dr.Item("CatId")))
                            End While
                        Else
                        End If

                        ' For each CatId in the branch, one query checks whether the expenses
                        ' table has a row with that category; the ids that do are kept in arrech.
                        Dim catindex As Integer = 0
                        Dim arrech As New ArrayList
                        State()
                        While catindex < categoryarr.Count
                            Sql = "Select * from expenses where exp_category = " & categoryarr(catindex) & ""
                            cmd.CommandText = Sql
                            Dr = cmd.ExecuteReader
                            If Dr.HasRows Then
                                Dr.Read()
                                arrech.Add(categoryarr(catindex))
                            End If
                            catindex = catindex + 1
                            Dr.Close()
                        End While
                        ' The confirmation warns about expenses only when some category in the
                        ' branch has them; choosing Cancel leaves the database unchanged.
                        If arrech.Count > 0 Then

                            If MsgBox("Are You Sure That You Want to Delete Category and There Children and their Expenses?", MsgBoxStyle.OkCancel, "Delete Expenses ") = MsgBoxResult.Ok Then
                                State()
                                ' The branch must be deleted before siblings are renumbered,
                                ' because the first later sibling is given the deleted node's
                                ' code, and leftover rows with that code would be matched and
                                ' duplicated.
                                DeleteAllChild(UnnodesCode, newParentId)
                                UpdateBrothersNode(newParentCode, nodesID(index), UnnodesCode)
                                Dim delFromExp As Integer = 0
                                While delFromExp < arrech.Count
                                    State()
                                    ' Expense rows are removed only for the categories found to
                                    ' have them, after their categories are gone.
                                    cmd.CommandText = "Delete * from Expenses where exp_category = " & arrech(delFromExp)
                                    cmd.ExecuteNonQuery()
                                    delFromExp = delFromExp + 1
                                End While
                            End If
                        Else
                            If MsgBox("Are You Sure That You Want to Delete Category and There Children ?", MsgBoxStyle.OkCancel, "Delete Expenses ") = MsgBoxResult.Ok Then
                                State()
                                DeleteAllChild(UnnodesCode, newParentId)
                                UpdateBrothersNode(newParentCode, nodesID(index), UnnodesCode)
                            End If

                        End If
                        clearMe()
                    End If
                    ' Ends the scan after the first matching code, whichever operation ran.
                    flag = True
                Else
                    index = index + 1
                End If
            End While

        Catch ex As System.NullReferenceException
            Throw
        Catch ex As System.IndexOutOfRangeException
            MsgBox("You Should Select Category First To add or delete or edit it..", MsgBoxStyle.Information, Clinic)
        End Try
    End Sub
    ''' <summary>
    ''' Closes the gap left by a deleted node. Par is its parent's CatId, indexN its own CatId and
    ''' delNodeCode its code. The in-memory arrays still describe the tree before the delete.
    ''' </summary>
    Private Sub UpdateBrothersNode(ByVal Par As Integer, ByVal indexN As Integer, ByVal delNodeCode As String)
        Dim i As Integer = 0
        Dim j As Integer = 0
        ' Gathers every other child of the same parent, in CatId order, which is also their tree
        ' order.
        While j < nodesParentID.Length
            If nodesParentID(j) = Par Then
                If nodesID(j) = indexN Then
                    j = j + 1
                    Continue While
                End If
                ReDim Preserve allBrothersId(i)
                allBrothersId(i) = nodesID(j)
                ReDim Preserve allBrothersCode(i)
                allBrothersCode(i) = UnodesCode(j)
                i = i + 1
            End If

            j = j + 1
        End While
        If i > 0 Then
            ''''''Check the deleted Node At the Level of All brothers 
            Dim k As Integer = 0
            Dim r As Integer = 0
            Dim oneNode As String = delNodeCode
            ' Takes the index from the last segment of the deleted code; for "0|2 1|3" that is
            ' "3".
            Dim oneNodesplit() As String = oneNode.Split(" ")
            Dim oneNodePart() As String = oneNodesplit(oneNodesplit.Length - 1).Split("|")
            Dim delBrCode As String = oneNodePart(1)
            While k < allBrothersCode.Length
                Dim oneNode1 As String = allBrothersCode(k)
                Dim allBrCodesplit() As String = oneNode1.Split(" ")
                Dim allBrCodePart() As String = allBrCodesplit(allBrCodesplit.Length - 1).Split("|")
                Dim allBrCode As String = allBrCodePart(1)
                ' Compared as numbers so that index 10 correctly counts as after 9. Only siblings
                ' after the deleted one need renumbering.
                If CInt(delBrCode) < CInt(allBrCode) Then
                    ReDim Preserve ChangeBrothersId(r)
                    ChangeBrothersId(r) = allBrothersId(k)
                    ReDim Preserve ChangeBrothersCode(r)
                    ChangeBrothersCode(r) = allBrothersCode(k)
                    r = r + 1
                End If

                k = k + 1
            End While
            ''''''''' Change the brothers node ****
            If r > 0 Then
                Dim Increase As Integer = 0
                ' Builds the list of target codes: the deleted code, then each later sibling's old
                ' code. Deleting "0|1" among "0|0".."0|3" gives targets "0|1","0|2" for the rows
                ' coded "0|2" and "0|3".
                While Increase < ChangeBrothersId.Length + 1
                    If Increase = 0 Then
                        ReDim Preserve allBrothersCode(Increase)
                        allBrothersCode(Increase) = delNodeCode
                    Else
                        ReDim Preserve allBrothersCode(Increase)
                        allBrothersCode(Increase) = ChangeBrothersCode(Increase - 1)

                    End If
                    Increase = Increase + 1
                End While
                ' Update All Noded with the new index ****
                j = 0
                ' Each later sibling takes the code of the one before it. Going in ascending order
                ' matters: by the time "0|3 %" is queried, the descendants of "0|2" have already
                ' been moved to "0|1", so the two groups never collide.
                While j < Increase - 1
                    Dim IndexOfDesiredNode As Integer = 0
                    Dim nodeCodePaht() As String = allBrothersCode(j).Split(" ")
                    IndexOfDesiredNode = nodeCodePaht.Length - 1
                    ' Re-codes the sibling row itself; its descendants still carry the old prefix
                    ' and are fixed below.
                    Sql = "Update Cat_Test set Exp_Code = '" & allBrothersCode(j) & "' where CatId =  " & ChangeBrothersId(j)
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                    ' Finds the sibling's descendants by its old code, using the same " %" prefix
                    ' rule as the delete.
                    Sql = "Select CatId,Exp_Code from  Cat_Test where Exp_Code like '" & ChangeBrothersCode(j) & " %' "
                    cmd.CommandText = Sql
                    Dr = cmd.ExecuteReader
                    Dim nodCod As New ArrayList
                    Dim nodID As New ArrayList
                    If Dr.HasRows Then
                        ' Replaces the segment at the sibling's depth with its new last segment.
                        ' With new code "0|1", the descendant "0|2 1|0 2|1" becomes "0|1 1|0 2|1".
                        Dim IndexdesiredNodePart As String = nodeCodePaht(IndexOfDesiredNode)
                        While Dr.Read()
                            Dim oldNCode As String = CStr(Dr.Item("Exp_code"))
                            Dim cd As String = ""
                            Dim xs() As String = oldNCode.Split(" ")
                            Dim xind As Integer = 0
                            While xind < xs.Length
                                If xind = IndexOfDesiredNode Then
                                    cd = cd & IndexdesiredNodePart & " "
                                Else
                                    cd = cd & xs(xind) & " "
                                End If

                                xind = xind + 1
                            End While
                            ' Removes the trailing space added after the last segment.
                            cd = cd.Substring(0, cd.Length - 1)
                            nodCod.Add(cd)
                            Dim nID As String = CInt(Dr.Item("CatId"))
                            nodID.Add(nID)
                        End While
                        ' New codes are collected first, and the reader is closed before the
                        ' updates are issued on the same command object.
                        Dr.Close()
                        Dim yind As Integer = 0
                        While yind < nodCod.Count
                            Sql = "Update Cat_Test set Exp_Code = '" & nodCod(yind) & "' where CatId =  " & nodID(yind)
                            cmd.CommandText = Sql
                            cmd.ExecuteNonQuery()
                            yind = yind + 1
                        End While
                    Else
                        Dr.Close()
                    End If

                    j = j + 1
                End While
            End If

        End If
        ' Resets the arrays and reloads the tree so it and UnodesCode reflect the new codes.
        nodesCount = -1
        ReDim Preserve nodesID(nodesCount)
        ReDim Preserve nodesCode(nodesCount)
        ReDim Preserve UnodesCode(nodesCount)
        ReDim Preserve nodesParentID(nodesCount)
        tvExpenses.Nodes.Clear()
        Fill_TreeView(tvExpenses)
        State()
        Sql = "Select * from Cat_Test"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        ' When the delete emptied the table, the top-level category input is re-enabled so a new
        ' root can be added.
        If Dr.HasRows Then

        Else
            txtCategory.Enabled = True
            cmdAddCat.Enabled = True
            cmdClear.Enabled = True
        End If
        Dr.Close()

    End Sub

    ''' <summary>
    ''' Removes the row coded desiredNodeCode and every row beneath it. Shows a message instead when the
    ''' table has no rows.
    ''' </summary>
    Private Sub DeleteAllChild(ByVal desiredNodeCode As String, ByVal newParentId As Integer)
        Sql = "Select * from Cat_Test"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader

        If Dr.HasRows Then
            Dr.Close()
            Sql = "delete * from Cat_Test where Exp_Code = '" & desiredNodeCode & "' or Exp_Code like '" & desiredNodeCode & " %'"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Else
            MsgBox("You Should Use Add Category first and then add sub categories ......", MsgBoxStyle.Information, Clinic)
            txtCategory.Focus()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Appends a child segment to the parent's code: level is the parent's last level plus one, and
    ''' index is the current child count. For parent "0|2 1|0" with two children, the result is "0|2
    ''' 1|0 2|2", matching the 0-based position the new node will take.
    ''' </summary>
    Private Function getNewNodeCode(ByVal oldNodeCode As String, ByVal newParentC As Integer) As String
        Dim lastPart As String
        Dim intCode As Integer = getNumberChildren(oldNodeCode, newParentC)
        Dim indNumberpar As Integer = 0
        Dim indexNumberChild As Integer = 0
        Dim indexNumberParpart As String = ""
        Dim nodeIncreamentCode As String = ""
        Dim split() As String = oldNodeCode.Split(" ")
        lastPart = split(split.Length - 1)
        Dim splitNode() As String = lastPart.Split("|")
        indexNumberParpart = splitNode(0)
        indNumberpar = CInt(indexNumberParpart) + 1
        indexNumberChild = intCode + 1
        nodeIncreamentCode = oldNodeCode & " " & indNumberpar & "|" & indexNumberChild
        getNewNodeCode = nodeIncreamentCode
    End Function
    ''' <summary>
    ''' Counts rows whose parent is newParentC and returns that count minus one; oldNodeCode is not
    ''' read. With no node arrays loaded, the exception path also gives -1, so callers adding one
    ''' get 0.
    ''' </summary>
    Public Function getNumberChildren(ByVal oldNodeCode As String, ByVal newParentC As Integer) As Integer
        no_Child = -1
        Dim ind As Integer = 0
        Try
            While ind < nodesParentID.Length
                If nodesParentID(ind) = newParentC Then
                    no_Child = no_Child + 1
                End If
                ind = ind + 1
            End While
        Catch ex As Exception
            no_Child = -1
        End Try
        getNumberChildren = no_Child
    End Function
    ''' <summary>
    ''' Renames the selected category in place. Because codes encode only position, not name, no
    ''' renumbering is needed.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim arrParents As Object
        ' Without the Access_ExpCat permission, the user is offered an upgrade page and the
        ' handler stops either way.
        If Not Access_ExpCat Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Clinic) = MsgBoxResult.Yes Then
                Try
                    Process.Start("http://www.upgrade-vendor.example/products/upgrade.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            Else
                Exit Sub
            End If
            Exit Sub
        End If

        State()
        If Trim(txtName1.Text) = "" Then
            MsgBox("I Couldnot Change Sub Category Name With no data ...", MsgBoxStyle.Information, Clinic)
            Exit Sub
        ElseIf Trim(txtName1.Text).Equals(SelectedNode.Text) Then
            MsgBox("The Selected Category Name Doesnot Changed...", MsgBoxStyle.Information, Clinic)
            Exit Sub
        End If
        ' The row to rename is found by the selected node's computed path, as in
        ' getCode_ParentNodes.
        Dim allPar As String = getAllParentsCode(SelectedNode)
        cmd.CommandText = "Update Cat_Test set Exp_Name = ? where Exp_Code = ?"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", Trim(txtName1.Text))
        cmd.Parameters.AddWithValue("?", allPar)
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        ' Empties the node arrays so Fill_TreeView reloads them rather than appending.
        nodesCount = -1
        ReDim Preserve nodesID(nodesCount)
        ReDim Preserve nodesCode(nodesCount)
        ReDim Preserve nodesParentID(nodesCount)
        ReDim Preserve arrParents(nodesCount)
        tvExpenses.Nodes.Clear()
        Call Fill_TreeView(tvExpenses)

        clearMe()
        txtName1.Text = ""
        txtName1.Visible = False
    End Sub
    ''' <summary>
    ''' Returns the inputs to their starting state, ready to add a new top-level category.
    ''' </summary>
    Private Sub clearMe()
        txtCategory.Text = ""
        txtName1.Text = ""
        txtName.Text = ""
        Label4.Text = ""
        txtCategory.Text = ""
        txtCategory.Enabled = True
        txtName1.Text = ""
        txtName1.Enabled = True
        txtName.Text = ""
        txtName.Enabled = True
        cmdAddCat.Enabled = True
        txtName1.ReadOnly = False
    End Sub
    ''' <summary>
    ''' Reads Cat_Test in CatId order into the node arrays, then rebuilds the tree. Starts appending
    ''' after the current nodesCount, so callers reset it first.
    ''' </summary>
    Private Sub Fill_TreeView(ByVal tree As TreeView)
        State()
        cmd.CommandText = "SELECT catId, exp_parentId,exp_code ,[exp_name] FROM Cat_Test ORDER BY catId"
        Dr = cmd.ExecuteReader
        ' An empty table leaves the edit and delete controls disabled; only the top-level category
        ' input remains usable.
        If Not Dr.HasRows Then
            cmdClear.Enabled = False
            cmdEdit.Enabled = False
            cmdSave.Visible = False
            cmdDelete.Enabled = False
            Label2.Visible = False
            txtName1.Visible = False
            txtName.Visible = False
            Label5.Visible = False
            Label6.Visible = False
        Else
            cmdClear.Enabled = True
            cmdEdit.Enabled = True
            cmdSave.Visible = False
            cmdDelete.Enabled = True
            Label6.Visible = False
            Label2.Visible = False
            txtName1.Visible = False
            txtName.Visible = False
            Label5.Visible = False
            While Dr.Read()
                nodesCount += 1
                ReDim Preserve nodesID(nodesCount)
                nodesID(nodesCount) = CInt(Dr.Item("catId"))
                ReDim Preserve nodesParentID(nodesCount)
                nodesParentID(nodesCount) = CInt(Dr.Item("exp_parentId"))
                ReDim Preserve nodesText(nodesCount)
                nodesText(nodesCount) = CType(Dr.Item("exp_name"), String)
                Dim oldC As String = ""
                Dim nodesNumberCode As String = ""
                ' nodesCode holds the code with the bars removed and a space after each segment
                ' when there is more than one. "0|2 1|0" gives "02 10 ", while "0|2" gives "02".
                oldC = Dr("exp_code").ToString()
                Dim oldSplit() As String = oldC.Split(" ")
                Dim eachC As String = ""
                For Each eachC In oldSplit
                    Dim eachN() As String = eachC.Split("|")
                    Dim eac As String = ""
                    For Each eac In eachN
                        nodesNumberCode += eac
                    Next
                    If oldSplit.Length = 1 Then
                    Else
                        nodesNumberCode += " "
                    End If
                Next
                ReDim Preserve UnodesCode(nodesCount)
                UnodesCode(nodesCount) = oldC
                ReDim Preserve nodesCode(nodesCount)
                nodesCode(nodesCount) = nodesNumberCode
            End While

            ' The connection is disposed once all rows are read; the tree is built from the arrays
            ' alone.
            cn.Dispose()
            tree.BeginUpdate()
            tree.Nodes.Clear()
            RecurTree(tree, Nothing, 0)
            tree.EndUpdate()
            tree.ExpandAll()
        End If
    End Sub
    ''' <summary>
    ''' Adds every row whose parent is parentID under parentNode (or as a root when Nothing),
    ''' recursing to attach its children first. Each call scans every row, and rows whose parent
    ''' chain never reaches 0 are not shown.
    ''' </summary>
    Private Sub RecurTree(ByVal tree As TreeView, ByVal parentNode As TreeNode, ByVal parentID As Integer)
        For i As Integer = 0 To nodesCount
            If nodesParentID(i) = parentID Then
                Dim node As New TreeNode(nodesText(i))
                RecurTree(tree, node, nodesID(i))
                If parentNode Is Nothing Then
                    tree.Nodes.Add(node)
                Else
                    parentNode.Nodes.Add(node)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Adds a sub-category under the selected node by running getCode_ParentNodes with
    ''' OperationType 1.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Not Access_ExpCat Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Clinic) = MsgBoxResult.Yes Then
                Try
                    Process.Start("http://www.upgrade-vendor.example/products/upgrade.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            Else
            End If
            Exit Sub
        End If
        OperationType = 1
        Try
            ParentOne = False
            ' If SelectedNode is Nothing, the Equals call itself throws NullReferenceException,
            ' which the first Catch reports as no selection.
            If SelectedNode.Equals(Nothing) Then
                Exit Try
            Else
                ' On a normal return the child has already been inserted by getCode_ParentNodes,
                ' so the handler resets the inputs and leaves.
                getCode_ParentNodes(ParentOne, SelectedNode)
                SelectedNode = Nothing
                txtName.Text = ""
                txtName1.Text = ""
                txtName1.Enabled = True
                txtCategory.Enabled = True
                txtCategory.Text = ""
                txtName.Visible = False
                Label5.Visible = False
                cmdSave.Visible = False
                txtName1.ReadOnly = False

                Exit Sub
            End If
        Catch ex As System.NullReferenceException
            MsgBox("You Should Select Category First To add or delete or edit it..", MsgBoxStyle.Information, Clinic)
            Exit Sub
        Catch ex As Exception
            If SelectedNode.Text = "" Then
                Exit Sub
            End If
            ParentOne = True
            txtCategory.Text = SelectedNode.Text
            txtName1.Text = ""
            getCode_ParentNodes(ParentOne, SelectedNode)
        End Try
        ' Reached only through the generic Catch above.
        If Trim(txtName.Text) = "" Then
            MsgBox("Please Fill Sub Category With Data....", MsgBoxStyle.Information, Clinic)
            txtName.Focus()
        Else
            Dim smallParentC As Integer = 3
            nodesCount = -1
            ReDim Preserve nodesID(nodesCount)
            ReDim Preserve nodesCode(nodesCount)
            ReDim Preserve UnodesCode(nodesCount)
            ReDim Preserve nodesParentID(nodesCount)

            Sql = "Select * from Cat_Test"
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            ' The insert runs only when the table already has rows, because a sub-category needs
            ' an existing parent.
            If Dr.HasRows Then
                Dr.Close()
                Sql = "Insert into Cat_Test(Exp_Code,Exp_Name,Exp_ParentId,Exp_status) values(?,?," & newParentId & ",1)"
                cmd.CommandText = Sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("?", newCode)
                cmd.Parameters.AddWithValue("?", txtName.Text)
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                tvExpenses.Nodes.Clear()
                Call Fill_TreeView(tvExpenses)
            Else
                MsgBox("You Should Use Add Category first and then add sub categories ......", MsgBoxStyle.Information, Clinic)
                txtCategory.Focus()
                Exit Sub
            End If
            clearMe()
        End If
    End Sub
    ''' <summary>
    ''' Adds a top-level category with parent id 0.
    ''' </summary>
    Private Sub cmdAddCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddCat.Click
        If Not Access_ExpCat Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Clinic) = MsgBoxResult.Yes Then
                Try
                    Process.Start("http://www.upgrade-vendor.example/products/upgrade.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            Else
            End If
            Exit Sub
        End If
        ' Counts the existing roots. With three roots this gives 2, so the new code is "0|3",
        ' matching the 0-based index the new root will take at the end of the tree.
        Dim Number_Sibling As Integer = getNumberChildren("", 0)
        Dim smallParentC As Integer = 0
        Dim smallParentCC As Integer = 0

        Dim oldnodeCode As String = ""
        Dim NodeIncCode As String = ""
        smallParentC = 0

        smallParentCC = Number_Sibling + 1

        NodeIncCode = "" & smallParentC & "|" & smallParentCC

        nodesCount = -1
        ReDim Preserve nodesID(nodesCount)
        ReDim Preserve nodesCode(nodesCount)
        ReDim Preserve UnodesCode(nodesCount)
        ReDim Preserve nodesParentID(nodesCount)

        State()
        Sql = "Select * from Cat_Test"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        If Dr.HasRows Then

        Else

        End If
        Dr.Close()

        If Trim(txtCategory.Text).Equals("") Then
            MsgBox("Please Enter the Category Data ", MsgBoxStyle.Information, Clinic)
            Exit Sub
        Else
            ' Unlike the sub-category insert, the parent id here is the literal 0 that RecurTree
            ' uses for roots.
            Sql = "Insert into Cat_Test(Exp_Code,Exp_Name,Exp_ParentId,Exp_status) values(?,?,0,1)"
            cmd.CommandText = Sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", NodeIncCode)
            cmd.Parameters.AddWithValue("?", Trim(txtCategory.Text))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            tvExpenses.Nodes.Clear()
            Call Fill_TreeView(tvExpenses)
            txtCategory.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Clearing also forgets the selected node, so Save and Delete report that a category must be
    ''' selected first.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        txtCategory.Text = ""
        txtCategory.Enabled = True
        txtName1.Text = ""
        txtName1.Visible = False
        txtName.Text = ""
        txtName.Visible = False
        Label5.Visible = False
        Label2.Visible = False
        cmdAddCat.Enabled = True
        SelectedNode = Nothing
        Label6.Visible = False
        txtName1.Enabled = True
        FormValidate(Me)
        cmdSave.Visible = False
        cmdDelete.Enabled = False
    End Sub
    ''' <summary>
    ''' Deletes the selected branch through getCode_ParentNodes with OperationType 2.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        OperationType = 2
        Try
            ParentOne = False
            getCode_ParentNodes(ParentOne, SelectedNode)
        Catch ex As System.NullReferenceException
            MsgBox("You Should Select Category First To Delete it..", MsgBoxStyle.Information, Clinic)
            Exit Sub
        Catch ex As Exception
            If SelectedNode.Text = "" Then
                Exit Sub
            End If
            ParentOne = True
            txtCategory.Text = SelectedNode.Text
            txtName1.Text = ""
            getCode_ParentNodes(ParentOne, SelectedNode)
        End Try
        clearMe()
    End Sub
    ''' <summary>
    ''' Clicking this label switches the form to add-child mode: the sub-category input and Save
    ''' appear, and the rename box becomes read-only.
    ''' </summary>
    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click
        If Not Access_ExpCat Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Clinic) = MsgBoxResult.Yes Then
                Try
                    Process.Start("http://www.upgrade-vendor.example/products/upgrade.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            Else
            End If
            Exit Sub
        End If

        txtName.Visible = True
        Label5.Visible = True
        cmdSave.Visible = True
        txtName1.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Each input is passed through upper when focus leaves it, so names are stored as that
    ''' function returns them.
    ''' </summary>
    Private Sub txtCategory_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCategory.Leave
        txtCategory.Text = upper(txtCategory.Text)
    End Sub

    Private Sub txtName1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName1.Leave
        txtName1.Text = upper(txtName1.Text)
    End Sub
    Private Sub txtName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.Leave
        txtName.Text = upper(txtName.Text)
    End Sub


End Class
