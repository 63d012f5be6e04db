''' <summary>
''' Maintains a tree of pharmacy categories stored in Pharmacy_CATEGORY, where each row's Exp_Code
''' is a space-separated path of level|index segments that must match the node's position in the
''' TreeView. Fill_TreeView loads every row into parallel field arrays in catId order, and RecurTree
''' builds the nodes from parent ids. The add, rename and delete handlers find the selected row by
''' rebuilding its code with getAllParentsCode and comparing it with the loaded codes. Top
''' categories come from cmdAddCat; a sub-category is added by clicking a node, then Label6, then
''' Save, which runs getCode_ParentNodes with OperationType 1. Delete sets OperationType 2, removes
''' the subtree with its products and dispenses, then renumbers the later siblings so codes stay in
''' step with tree indices. Every change ends by resetting nodesCount and the arrays and rebuilding
''' the tree, because Fill_TreeView appends to whatever the arrays already hold.
''' </summary>
Public Class frmPharmacyCat
    Dim txtNameED As String
    Dim txtCategouryED As String
    Dim txtNodeCode As String
    ''' <summary>
    ''' Set by getNumberChildren to one less than the number of loaded rows with a given parent, so
    ''' -1 means no children.
    ''' </summary>
    Dim no_Child As Integer = -1
    ''' <summary>
    ''' Id of the row matched in getCode_ParentNodes: on add it is the new child's parent, and the
    ''' insert at the end of cmdSave reads it again; on delete it is the deleted row's own id.
    ''' </summary>
    Dim newParentId As Integer = 0
    ''' <summary>
    ''' Code built by getNewNodeCode for the sub-category being added; the insert at the end of
    ''' cmdSave also reads it.
    ''' </summary>
    Dim newCode As String = ""
    Dim ParentOne As Boolean = False
    ''' <summary>
    ''' 1 selects the add path and 2 the delete path in getCode_ParentNodes; cmdSave and cmdDelete
    ''' set it before each call.
    ''' </summary>
    Dim OperationType As Integer = 0
    ''' <summary>
    ''' Ids and codes of the deleted node's siblings, gathered by UpdateBrothersNode;
    ''' allBrothersCode is later reused to hold the shifted code sequence.
    ''' </summary>
    Private allBrothersId() As Integer
    ''' <summary>
    ''' Siblings whose index is above the deleted node's, kept in loaded catId order; these are the
    ''' rows that get renumbered.
    ''' </summary>
    Dim ChangeBrothersId() As Integer
    Dim allBrothersCode() As String
    Dim ChangeBrothersCode() As String
    ''' <summary>
    ''' Node last clicked in the tree. It is Nothing after Clear or a finished save, and the
    ''' handlers detect that through the NullReferenceException it causes.
    ''' </summary>
    Dim SelectedNode As TreeNode
    ''' <summary>
    ''' Last used index of the parallel node arrays; -1 means empty. Fill_TreeView increments it for
    ''' each row it reads, so it must be set back to -1 and the arrays shrunk before every reload,
    ''' or the rows would be appended a second time.
    ''' </summary>
    Dim nodesCount As Integer = -1
    ''' <summary>
    ''' nodesID, nodesParentID, nodesText, nodesCode and UnodesCode are parallel: position i
    ''' describes the i-th Pharmacy_CATEGORY row in catId order.
    ''' </summary>
    Dim nodesID() As Integer
    Dim nodesParentID() As Integer
    Dim nodesText() As String
    ''' <summary>
    ''' Exp_Code with the bars removed; a code of more than one segment also gets a space after
    ''' every segment, so 0|1 1|2 becomes "01 12 ".
    ''' </summary>
    Dim nodesCode() As String
    Dim parentID As Integer
    ''' <summary>
    ''' Exp_Code exactly as stored, for example 0|1 1|2; getCode_ParentNodes compares these against
    ''' the clicked node's rebuilt path.
    ''' </summary>
    Dim UnodesCode() As String

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.tvExpenses.Nodes.Clear()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Colors the buttons from shared values and builds the tree. Delete stays disabled until a
    ''' node is clicked.
    ''' </summary>
    Private Sub frmExpensesCat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.cmdClear.BackColor = cmd_clear
        Me.cmdSave.BackColor = cmd_save
        Me.cmdEdit.BackColor = cmd_edit
        Me.cmdClose.BackColor = cmd_close
        Me.cmdDelete.BackColor = cmd_delete
        Fill_TreeView(Me.tvExpenses)
        FormValidate(Me)
        Me.cmdDelete.Enabled = False
    End Sub
    ''' <summary>
    ''' Clicking a node switches the form to sub-category and rename mode: the top-category box is
    ''' locked, the node's name goes into txtName1 for renaming, and its parent's name goes into
    ''' txtCategory.
    ''' </summary>
    Private Sub tvExpenses_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvExpenses.NodeMouseClick
        Me.SelectedNode = e.Node
        Me.txtCategory.Enabled = False
        Me.cmdAddCat.Enabled = False
        Me.txtName1.Visible = True
        Me.Label6.Visible = True
        Me.cmdClear.Enabled = True
        Me.cmdEdit.Enabled = True
        Me.cmdSave.Enabled = True
        Me.cmdDelete.Enabled = True
        Me.Label2.Visible = True
        FormValidate(Me)
        ' A top-level node has no Parent, so reading Parent.Text throws NullReferenceException and
        ' the catch shows Company as its parent instead.
        Try
            Me.txtName1.Text = e.Node.Text
            Me.txtCategory.Text = e.Node.Parent.Text
            Me.txtName.Text = ""
        Catch ex As Exception
            Me.txtName1.Text = e.Node.Text
            Me.txtCategory.Text = "Company"
            Me.txtName.Text = ""
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds a node's stored Exp_Code from its tree position by climbing to the root and
    ''' prepending " level|index" at each step. Example: index 0 at level 2, under index 3 at level
    ''' 1, under root index 1, gives "0|1 1|3 2|0". The result matches the stored code only while
    ''' sibling indices equal the order in which the rows were loaded.
    ''' </summary>
    Private Function getAllParentsCode(ByVal SelecNode As TreeNode) As String
        Dim main As String = ""
        Dim Sel As String = ""
        ' TreeNode.Level is never negative, so the loop ends only through Exit Do once the root
        ' has been reached.
        Do While SelecNode.Level >= 0
            If SelecNode.Level = 0 Then
                ' The root segment gets no leading space, so every code starts with its level-0
                ' segment.
                main = SelecNode.Level & "|" & SelecNode.Index & "" & main

            Else
                Sel = " " & SelecNode.Level & "|" & SelecNode.Index & "" & main
                main = Sel
                SelecNode = SelecNode.Parent
                Continue Do
            End If
            Exit Do
        Loop
        getAllParentsCode = main
    End Function
    ''' <summary>
    ''' Handles both add (OperationType 1) and delete (OperationType 2) for the selected node, found
    ''' by its path code. A null error is passed on to the caller, which asks for a category; an
    ''' out-of-range error shows that message here.
    ''' </summary>
    Private Sub getCode_ParentNodes(ByVal ParentOne As Boolean, ByVal ChildNode As TreeNode)
        Try
            State()
            ' Path code of the clicked node. The loop below compares it with each loaded
            ' UnodesCode entry.
            Dim allParentCode As String = getAllParentsCode(ChildNode)
            Dim m As Integer = 0
            Dim ParentCode As String = ""
            Dim stoploop As Boolean = False
            ' Walks UnodesCode until the selected node's path code is found. If no entry matches,
            ' m passes the end and the IndexOutOfRangeException shows the select-first message.
            Do While stoploop = False
                ParentCode = UnodesCode(m)
                If ParentCode.Equals(allParentCode) Then
                    If OperationType = 1 Then
                        ' The matched row becomes the parent. getNewNodeCode must run here, before
                        ' the arrays are emptied, because it counts that parent's children in
                        ' nodesParentID.
                        newParentId = nodesID(m)
                        ' Example: parent "0|1" with three loaded children makes getNumberChildren
                        ' return 2 and gives the new code "0|1 1|3", the index the new node takes
                        ' when it is appended after those children.
                        newCode = getNewNodeCode(ParentCode, newParentId)
                        ' Emptied so that the Fill_TreeView calls below can load the arrays again
                        ' from index 0.
                        nodesCount = -1
                        ReDim Preserve nodesID(nodesCount)
                        ReDim Preserve nodesCode(nodesCount)
                        ReDim Preserve nodesParentID(nodesCount)
                        ReDim Preserve UnodesCode(nodesCount)
                        State()
                        Sql = "Select * from Pharmacy_CATEGORY"
                        cmd.CommandText = Sql
                        Dr = cmd.ExecuteReader
                        If Dr.HasRows Then
                        Else
                        End If
                        Dr.Close()
                        If Trim(txtCategory.Text).Equals("") Then
                            MsgBox("Please Enter the Category Data ", MsgBoxStyle.Information, Clinic)
                            Exit Sub
                        End If
                        If Trim(txtName.Text = "") Then
                            MsgBox("Please Enter the Sub Category Data ", MsgBoxStyle.Information, Clinic)
                            ' Rebuilds the tree so the arrays emptied above are filled again
                            ' before leaving.
                            tvExpenses.Nodes.Clear()
                            Fill_TreeView(Me.tvExpenses)
                            Me.txtName.Text = ""
                            Me.txtName.Visible = False
                            Me.Label5.Visible = False
                            clearMe()
                            Exit Sub
                        End If
                        ' Exp_status is fixed at 1. The values are added in the same order as the
                        ' ? placeholders: code, trimmed name, parent id.
                        Sql = "Insert into Pharmacy_CATEGORY(Exp_Code,Exp_Name,Exp_ParentId,Exp_status) values(?,?,?,1)"
                        cmd.CommandText = Sql
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@Exp_Code", newCode)
                        cmd.Parameters.AddWithValue("@Exp_Name", Trim(txtName.Text))
                        cmd.Parameters.AddWithValue("@Exp_ParentId", newParentId)
                        cmd.ExecuteNonQuery()
                        cmd.Parameters.Clear()
                        ' Reload so the new row appears in the tree and the arrays match the table
                        ' again.
                        tvExpenses.Nodes.Clear()
                        Fill_TreeView(Me.tvExpenses)
                        Me.txtName.Text = ""
                        Me.txtName.Visible = False
                        Me.Label5.Visible = False
                        clearMe()
                    ElseIf OperationType = 2 Then
                        ' On delete, newParentId holds the deleted row's own id and ParentNodeId
                        ' holds its parent's id, which UpdateBrothersNode uses to find the
                        ' siblings.
                        newParentId = nodesID(m)
                        Dim ParentNodeId As Integer = nodesParentID(m)
                        'first we select the category from our category string that do in button click event
                        Sql = "Select CatId from Pharmacy_CATEGORY where Exp_Code = '" & ParentCode & "' or Exp_Code like '" & ParentCode & " %'"
                        cmd.CommandText = Sql
                        Dr = cmd.ExecuteReader
                        ' CatIds of the node and every descendant. The LIKE pattern needs a space
                        ' after the code, so "0|1" matches "0|1 1|0" but not "0|10".
                        Dim strcatiD As New ArrayList
                        If Dr.HasRows Then
                            Do While Dr.Read
                                strcatiD.Add(CInt(Dr.Item("CatId")))
                            Loop
                        Else

                        End If
                        Dim TestCon As Integer = 0
                        Dim intProductId As New ArrayList
                        State()
                        ' One query per category collects the product ids to purge. When no
                        ' categories are found the list stays empty and the simpler branch below
                        ' runs.
                        Do While TestCon < strcatiD.Count
                            Sql = "Select Product_Id from Products where Cat_Id = " & strcatiD(TestCon) & ""
                            cmd.CommandText = Sql
                            Dr = cmd.ExecuteReader
                            If Dr.HasRows Then
                                Do While Dr.Read
                                    intProductId.Add(CInt(Dr.Item("Product_Id")))
                                Loop
                            End If
                            TestCon = TestCon + 1
                            Dr.Close()
                        Loop
                        Dim i As Integer

                        i = 0
                        Dim intDispenseId As New ArrayList
                        ' The two branches differ only in whether products and dispenses are
                        ' purged before the category rows are deleted. Both ask for confirmation
                        ' and change nothing on Cancel.
                        If intProductId.Count > 0 Then
                            If MsgBox("Are You Sure That You Want to Delete Category and There Children and their Products and Dispenses?", MsgBoxStyle.OkCancel, "Delete Expenses ") = vbOK Then
                                ' Dispense ids are collected for all products before anything is
                                ' deleted.
                                While i < intProductId.Count
                                    State()
                                    cmd.CommandText = "Select Dispense_Id from Dispense_Category where Product_Id = " & intProductId(i)
                                    Dr = cmd.ExecuteReader
                                    If Dr.HasRows Then
                                        Do While Dr.Read
                                            intDispenseId.Add(CInt(Dr.Item("Dispense_Id")))
                                        Loop
                                    End If
                                    Dr.Close()
                                    i = i + 1
                                End While
                                'This while will delete dispense record because we getting the its id
                                Dim ix As Integer = 0
                                While ix < intDispenseId.Count
                                    State()
                                    cmd.CommandText = "Delete * from Dispense_Category where Dispense_Id = " & intDispenseId(ix)
                                    cmd.ExecuteNonQuery()
                                    State()
                                    cmd.CommandText = "Delete * from Dispense_Payment where Dispense_Id = " & intDispenseId(ix)
                                    cmd.ExecuteNonQuery()
                                    State()
                                    cmd.CommandText = "Delete * from Dispense where Dispense_Id = " & intDispenseId(ix)
                                    cmd.ExecuteNonQuery()
                                    ix = ix + 1
                                End While
                                'This my second while that delete Product and Purchases 
                                Dim u As Integer = 0
                                While u < intProductId.Count
                                    State()
                                    cmd.CommandText = "Delete * from Products where Product_Id = " & intProductId(u)
                                    cmd.ExecuteNonQuery()
                                    State()
                                    cmd.CommandText = "Delete * from Purchases where Product_Id = " & intProductId(u)
                                    cmd.ExecuteNonQuery()
                                    u = u + 1
                                End While
                                State()
                                ' Category rows are deleted only after their products. The later
                                ' siblings are then renumbered from the arrays, which still hold
                                ' the rows as loaded before the delete.
                                Me.DeleteAllChild(ParentCode, newParentId)
                                Me.UpdateBrothersNode(ParentNodeId, nodesID(m), ParentCode)
                            End If
                        Else
                            If MsgBox("Are You Sure That You Want to Delete Category and There Children and their Products and Dispenses?", MsgBoxStyle.OkCancel, "Delete Expenses ") = vbOK Then
                                State()
                                Me.DeleteAllChild(ParentCode, newParentId)
                                Me.UpdateBrothersNode(ParentNodeId, nodesID(m), ParentCode)
                            End If
                        End If
                        clearMe()
                    End If
                    ' Set only on a match, so the loop stops after the first matching code.
                    ' Without a match, m runs past the end as the comment above the loop says.
                    stoploop = True
                End If
                m = m + 1
            Loop
        Catch ex As NullReferenceException
            Throw
        Catch ex1 As IndexOutOfRangeException
            MsgBox("You Should Select Category First To add or delete or edit it..", MsgBoxStyle.Information, Clinic)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the gap left by a deleted node: each later sibling takes the code of the sibling
    ''' before it, and its descendants have the segment at that sibling's depth rewritten to match.
    ''' Example: siblings 0|0, 0|1 (deleted), 0|2 and 0|3 become 0|0, 0|1 and 0|2, and a child 0|2
    ''' 1|0 becomes 0|1 1|0. Needs nodesParentID, nodesID and UnodesCode still loaded from before
    ''' the delete, and reloads the tree at the end.
    ''' </summary>
    Private Sub UpdateBrothersNode(ByVal Par As Integer, ByVal indexN As Integer, ByVal delNodeCode As String)
        Dim loC As Integer = 0
        Dim i As Integer = 0
        Do While i < nodesParentID.Length
            ' Collects every loaded row with the same parent id except the deleted row; loC ends
            ' as the sibling count.
            If nodesParentID(i) = Par Then
                If nodesID(i) = indexN Then
                    'to get delete node parent id and index
                    i = i + 1
                    Continue Do
                End If
                ReDim Preserve allBrothersId(loC)
                allBrothersId(loC) = nodesID(i)
                ReDim Preserve allBrothersCode(loC)
                allBrothersCode(loC) = UnodesCode(i)
                loC = loC + 1
            End If
            i = i + 1
        Loop
        If loC = 0 Then
            'This to handle the empty parent category 
            ' if we dont do this then we defect the first item in the node and delete it when it do not have children like 1|2
        Else
            Dim C As Integer = 0
            Dim ch As Integer = 0
            ' Only the last segment's index is compared, since siblings share every earlier
            ' segment.
            Dim parts() As String = delNodeCode.Split(" ")
            Dim del() As String = parts(parts.Length - 1).Split("|")
            Dim delIndex As String = del(1)
            Do While C < allBrothersCode.Length
                Dim brothPart() As String = allBrothersCode(C).Split(" ")
                Dim broth() As String = brothPart(brothPart.Length - 1).Split("|")
                Dim brothindex As String = broth(1)
                ' Numeric comparison, so index 10 counts as after index 9.
                If CInt(delIndex) < CInt(brothindex) Then
                    ' ChangeBrothers keeps catId order, which RecurTree also uses for tree order,
                    ' so siblings are shifted from the nearest one outward.
                    ReDim Preserve ChangeBrothersId(ch)
                    ChangeBrothersId(ch) = allBrothersId(C)
                    ReDim Preserve ChangeBrothersCode(ch)
                    ChangeBrothersCode(ch) = allBrothersCode(C)
                    ch = ch + 1
                End If
                C = C + 1
            Loop
            If ch > 0 Then 'this mean that we have changeBrothers list greater than zero then we have to change the deleted node because of its code must be equal to firest child because of in edit class
                'getCode_ParentNodes method we depend on cateogry code to detected it first child 
                Dim I1 As Integer = 0
                ' Builds the target sequence: slot 0 holds the deleted code and slot k holds the
                ' old code of changed sibling k-1. Changed sibling ii is then given
                ' allBrothersCode(ii), the code of the node just before it.
                Do While I1 < ChangeBrothersId.Length + 1
                    If I1 = 0 Then
                        ReDim Preserve allBrothersCode(I1)

                        allBrothersCode(I1) = delNodeCode
                    Else
                        ReDim Preserve allBrothersCode(I1)
                        allBrothersCode(I1) = ChangeBrothersCode(I1 - 1)
                    End If
                    I1 = I1 + 1
                Loop
                Dim ii As Integer = 0
                Do While ii < I1 - 1
                    Dim decCount As Integer = 0
                    '*******************************************************************************************
                    'this mean that we get the postion of decreasing number from code by split string
                    '*******************************************************************************************
                    Dim ParentCodes() As String = allBrothersCode(ii).Split(" ")
                    ' decCount is the zero-based position of the sibling's own segment, the
                    ' segment to replace in each descendant code.
                    decCount = ParentCodes.Length - 1
                    Sql = "Update Pharmacy_CATEGORY set Exp_Code = '" & allBrothersCode(ii) & "' where CatId =  " & ChangeBrothersId(ii)
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                    ' Finds this sibling's subtree by its old code. The previous pass already
                    ' moved the earlier sibling's children to its new prefix, so only this subtree
                    ' still starts with this old code.
                    Sql = "Select CatId,Exp_Code from  Pharmacy_CATEGORY where Exp_Code like '" & ChangeBrothersCode(ii) & " %' "
                    cmd.CommandText = Sql
                    Dr = cmd.ExecuteReader()
                    Dim ArrListExCode As New ArrayList
                    Dim ArrListCatid As New ArrayList
                    If Dr.HasRows Then
                        Dim index As String = ParentCodes(decCount)

                        ' Rows are first gathered into lists, so the reader is closed before cmd
                        ' is reused for the updates.
                        Do While Dr.Read
                            Dim ExpCode As String = CStr(Dr.Item("Exp_code"))
                            Dim NewExpCode As String = ""
                            Dim CodoParts() As String = ExpCode.Split(" ")
                            Dim ix As Integer = 0
                            Do While ix < CodoParts.Length
                                ' Example: old child "0|2 1|0" with decCount 0 and index "0|1"
                                ' becomes "0|1 1|0". Segments are joined with spaces and the
                                ' trailing space is cut off below.
                                If ix = decCount Then
                                    NewExpCode += index & " "
                                Else
                                    NewExpCode += CodoParts(ix) & " "
                                End If

                                ix = ix + 1
                            Loop
                            NewExpCode = NewExpCode.Substring(0, NewExpCode.Length - 1)
                            ArrListExCode.Add(NewExpCode)
                            Dim MyCatid As String = CInt(Dr.Item("CatId"))
                            ArrListCatid.Add(MyCatid)
                        Loop
                        Dr.Close()
                        Dim x As Integer = 0
                        Do While x < ArrListExCode.Count
                            Sql = "Update Pharmacy_CATEGORY set Exp_Code = '" & ArrListExCode(x) & "' where CatId =  " & ArrListCatid(x)

                            cmd.CommandText = Sql
                            cmd.ExecuteNonQuery()
                            x = x + 1
                        Loop
                    Else
                        Dr.Close()
                    End If
                    ii = ii + 1
                Loop

            End If
        End If

        ' Reset and reload so the arrays and the tree reflect the renumbered table.
        nodesCount = -1
        ReDim Preserve nodesID(nodesCount)
        ReDim Preserve nodesCode(nodesCount)
        ReDim Preserve UnodesCode(nodesCount)
        ReDim Preserve nodesParentID(nodesCount)
        Me.tvExpenses.Nodes.Clear()
        Fill_TreeView(Me.tvExpenses)

        State()
        Sql = "Select * from Pharmacy_CATEGORY"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        ' If the delete left the table empty, the top-category box and its button are enabled
        ' again, because a sub-category needs a parent.
        If Dr.HasRows Then
        Else
            txtCategory.Enabled = True
            cmdAddCat.Enabled = True
            cmdClear.Enabled = True
        End If
        Dr.Close()
    End Sub
    ''' <summary>
    ''' Removes the category row coded desiredNodeCode and every row beneath it. When the table is
    ''' empty it shows a prompt instead.
    ''' newParentId is not read.
    ''' </summary>
    Private Sub DeleteAllChild(ByVal desiredNodeCode As String, ByVal newParentId As Integer)
        Sql = "Select * from Pharmacy_CATEGORY"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        If Dr.HasRows Then
            Dr.Close()
            ' Uses the same space-terminated LIKE as the id lookup, so only this code and its
            ' subtree match.
            Sql = "delete * from Pharmacy_CATEGORY where Exp_Code = '" & desiredNodeCode & "' or Exp_Code like '" & desiredNodeCode & " %'"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Else
            MsgBox("You Should Use Add Category first and then add sub categories ......", MsgBoxStyle.Information, Clinic)
            Me.txtCategory.Focus()
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Appends one segment to the parent's code. The level is the parent's last level plus one, and
    ''' the index is the parent's current child count (getNumberChildren's count minus one, plus
    ''' one). Example: "0|1" with no children gives "0|1 1|0".
    ''' </summary>
    Private Function getNewNodeCode(ByVal oldNodeCode As String, ByVal newParentC As Integer) As String
        '0 1|2
        '0 1|2 0 1|2
        'This function get all children for new category to get the next no
        Dim firstCodepart() As String = oldNodeCode.Split(" ")
        Dim curCode As String = firstCodepart(firstCodepart.Length - 1)
        Dim curCodeP() As String = curCode.Split("|")
        Dim prepath_index As String = curCodeP(0)
        Dim no_children As Integer = getNumberChildren(oldNodeCode, newParentC)
        Dim newpre_path As Integer = 0
        Dim new_indx As Integer = 0
        newpre_path = CInt(prepath_index) + 1
        new_indx = no_children + 1
        Dim NewNodeCode As String = oldNodeCode & " " & newpre_path & "|" & new_indx
        Return NewNodeCode
    End Function
    ''' <summary>
    ''' Counts loaded rows whose parent id is newParentC and returns that count minus one. If
    ''' nodesParentID was never loaded, reading Length throws, and the result is -1, the same as
    ''' having no children.
    ''' </summary>
    Public Function getNumberChildren(ByVal oldNodeCode As String, ByVal newParentC As Integer) As Integer
        no_Child = -1
        Dim i As Integer = 0
        Try
            'wee have to know the number of children to know the category new node code
            Do While i < nodesParentID.Length
                'get number of children for the new parent to get the new code 
                If nodesParentID(i) = newParentC Then
                    no_Child = no_Child + 1
                End If
                i = i + 1
            Loop
        Catch ex As Exception
            no_Child = -1
        End Try
        Return no_Child
    End Function

    ''' <summary>
    ''' Renames the clicked category by updating the row whose Exp_Code equals the node's rebuilt
    ''' path; codes and parent links stay unchanged. A blank or unchanged name is refused before any
    ''' update.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim bln As Boolean = True
        bln = TextValidation(Me)
        If Not bln Then Exit Sub
        State()
        If Trim(Me.txtName1.Text) = "" Then
            MsgBox("I Couldnot Change Sub Category Name With no data ...", MsgBoxStyle.Information, Clinic)
            Exit Sub
        End If
        If Trim(Me.txtName1.Text).Equals(SelectedNode.Text) Then
            MsgBox("The Selected Category Name Doesnot Changed...", MsgBoxStyle.Information, Clinic)
            Exit Sub
        End If
        Dim allParentCode As String = getAllParentsCode(SelectedNode)
        cmd.CommandText = "Update Pharmacy_CATEGORY set Exp_Name = ? where Exp_Code = ?"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@Exp_Name", Trim(Me.txtName1.Text))
        cmd.Parameters.AddWithValue("@Exp_Code", allParentCode)
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        ' nodesCount and the arrays are reset so Fill_TreeView reloads from scratch.
        nodesCount = -1
        ReDim Preserve nodesID(nodesCount)
        ReDim Preserve nodesCode(nodesCount)
        ReDim Preserve nodesParentID(nodesCount)
        Me.tvExpenses.Nodes.Clear()
        Fill_TreeView(Me.tvExpenses)

        clearMe()
        Me.txtName1.Text = ""
        Me.txtName1.Visible = False

    End Sub
    ''' <summary>
    ''' Returns the entry boxes to their starting state. It does not touch SelectedNode, the tree or
    ''' the node arrays.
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
    ''' Reads every category in catId order, appends each row to the parallel arrays after position
    ''' nodesCount, then rebuilds the tree from the rows with parent id 0. The two control setups
    ''' differ only in whether Clear, Edit and Delete are enabled, which depends on whether any rows
    ''' exist.
    ''' </summary>
    Private Sub Fill_TreeView(ByVal tree As TreeView)
        State()
        'get the data from the Database here
        cmd.CommandText = "SELECT catId, exp_parentId,exp_code ,[exp_name] FROM Pharmacy_CATEGORY ORDER BY catId"
        Dr = cmd.ExecuteReader
        'store the returned value and set it to the datadisplayobject
        If Not Dr.HasRows Then
            Me.cmdClear.Enabled = False
            Me.cmdEdit.Enabled = False
            Me.cmdSave.Visible = False
            Me.cmdDelete.Enabled = False
            Me.Label2.Visible = False
            Me.txtName1.Visible = False
            Me.txtName.Visible = False
            Me.Label5.Visible = False
            Me.Label6.Visible = False
        Else
            Me.cmdClear.Enabled = True
            Me.cmdEdit.Enabled = True
            Me.cmdSave.Visible = False
            Me.cmdDelete.Enabled = True
            Me.Label6.Visible = False
            Me.Label2.Visible = False
            Me.txtName1.Visible = False
            Me.txtName.Visible = False
            Me.Label5.Visible = False
        End If

        ' Callers must reset nodesCount to -1 first; otherwise these rows are placed after the
        ' previous load's entries.
        While Dr.Read
            nodesCount = nodesCount + 1
            'get id of each category
            ReDim Preserve nodesID(nodesCount)
            nodesID(nodesCount) = CInt(Dr.Item("catId"))
            'get parentid of each category
            ReDim Preserve nodesParentID(nodesCount)
            nodesParentID(nodesCount) = CInt(Dr.Item("exp_parentId"))
            'get the Name of each category           
            ReDim Preserve nodesText(nodesCount)
            nodesText(nodesCount) = CStr(Dr.Item("exp_name"))

            'get the code for each caegory
            Dim str As String = ""
            Dim Ustr As String = ""
            str = CStr(Dr.Item("exp_code").ToString)
            Dim ChildPart() As String = str.Split(" ")

            Dim ParentPart As String = ""
            For Each ParentPart In ChildPart
                Dim Code() As String = ParentPart.Split("|")
                Dim Id As String = ""
                For Each Id In Code
                    Ustr += Id
                Next
                If ChildPart.Length = 1 Then

                Else
                    Ustr += " "
                End If

            Next
            ReDim Preserve UnodesCode(nodesCount)
            UnodesCode(nodesCount) = str
            ReDim Preserve nodesCode(nodesCount)
            nodesCode(nodesCount) = Ustr

        End While

        ' cn is disposed once the rows have been read; each later database step in this form calls
        ' State() before using cmd.
        cn.Dispose()
        tree.BeginUpdate()
        tree.Nodes.Clear()
        'call the recurring function to mimic treeview using parent id
        RecurTree(tree, Nothing, 0)
        tree.EndUpdate()
        tree.ExpandAll()

    End Sub
    'this sub procedure recursively builds the tree from the parent id
    Private Sub RecurTree(ByVal tree As TreeView, ByVal parentNode As TreeNode, ByVal parentID As Integer)
        Dim i As Integer = 0
        Dim ct As Integer
        ct = nodesCount
        ' Scans every loaded row at each level, so children appear in catId order and their tree
        ' Index matches the index segment they were given when added.
        For i = 0 To ct
            If nodesParentID(i) = parentID Then
                Dim tn As TreeNode = New TreeNode(nodesText(i))
                ' The child's own subtree is filled before the child is attached to its parent.
                RecurTree(tree, tn, nodesID(i))
                If parentNode Is Nothing Then
                    tree.Nodes.Add(tn)
                Else
                    parentNode.Nodes.Add(tn)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds a sub-category named from txtName under SelectedNode. Without the Access_ProdCat
    ''' permission it offers to open a purchase page and exits whatever the answer.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim bln As Boolean = True
        bln = TextValidation(Me)
        If Not bln Then Exit Sub
        If Not MoSch.Access_ProdCat Then
            If MsgBox("This Module is allowed only in a higher version !, Would you like to register your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.software-vendor.example/pelnotro/Purchase_Orders_Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try


            Else
                Exit Sub

            End If
            Exit Sub
        End If
        OperationType = 1
        Try
            ParentOne = False
            ' Calling Equals on a Nothing SelectedNode throws NullReferenceException, which the
            ' first Catch reports as no category selected.
            If SelectedNode.Equals(Nothing) Then
            Else
                getCode_ParentNodes(ParentOne, SelectedNode)
                SelectedNode = Nothing
                Me.txtName.Text = ""
                Me.txtName1.Text = ""
                Me.txtName1.Enabled = True
                txtCategory.Enabled = True
                Me.txtCategory.Text = ""
                Me.txtName.Visible = False
                Me.Label5.Visible = False
                Me.cmdSave.Visible = False
                txtName1.ReadOnly = False
                ' After a normal add the handler ends here. The code after End Try runs only when
                ' getCode_ParentNodes throws something other than a NullReferenceException or the
                ' IndexOutOfRangeException it handles itself.
                Exit Sub
            End If
        Catch ex As NullReferenceException
            MsgBox("You Should Select Category First To add or delete or edit it..", MsgBoxStyle.Information, Clinic)
            Exit Sub
        Catch ex1 As Exception
            If SelectedNode.Text = "" Then
                Exit Sub
            Else
                ParentOne = True
                txtCategory.Text = SelectedNode.Text
                txtName1.Text = ""
                getCode_ParentNodes(ParentOne, SelectedNode)
            End If
        End Try
        If Trim(txtName.Text) = "" Then
            MsgBox("Please Fill Sub Category With Data....", MsgBoxStyle.Information, Clinic)
            txtName.Focus()
            Exit Sub
        End If
3:
        nodesCount = -1
        ReDim Preserve nodesID(nodesCount)
        ReDim Preserve nodesCode(nodesCount)
        ReDim Preserve UnodesCode(nodesCount)
        ReDim Preserve nodesParentID(nodesCount)

        ' The insert below runs only when Cat_Test has rows; otherwise the user is told to add a
        ' category first.
        Sql = "Select * from Cat_Test"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader


        If Dr.HasRows Then
            Dr.Close()
            Sql = "Insert into Pharmacy_CATEGORY(Exp_Code,Exp_Name,Exp_ParentId,Exp_status) values(?,?,?,1)"
            cmd.CommandText = Sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Exp_Code", newCode)
            cmd.Parameters.AddWithValue("@Exp_Name", txtName.Text)
            cmd.Parameters.AddWithValue("@Exp_ParentId", newParentId)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            tvExpenses.Nodes.Clear()
            Fill_TreeView(Me.tvExpenses)
        Else
            MsgBox("You Should Use Add Category first and then add sub categories ......", MsgBoxStyle.Information, Clinic)
            Me.txtCategory.Focus()
            Exit Sub
        End If
        clearMe()
    End Sub

    ''' <summary>
    ''' Adds a top-level category named from txtCategory with parent id 0 and code "0|n", where n is
    ''' the number of loaded top-level rows, so the code matches the node's tree index.
    ''' </summary>
    Private Sub cmdAddCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddCat.Click
        Dim bln As Boolean = True
        bln = TextValidation(Me)
        If Not bln Then Exit Sub
        If Not MoSch.Access_ProdCat Then
            If MsgBox("This Module is allowed only in a higher version !, Would you like to register your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.software-vendor.example/pelnotro/Purchase_Orders_Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try


            Else
                Exit Sub

            End If
            Exit Sub
        End If
        ' Must run before the arrays are cleared below. Example: with two top categories loaded it
        ' returns 1, giving new_index 2 and the code "0|2".
        Dim no_children As Integer = getNumberChildren("", 0)
        Dim new_index As Integer = 0
        Dim prepath_index As Integer = 0
        Dim ControlVariable As String = ""
        Dim CHNewCode As String = ""
        prepath_index = 0
        new_index = no_children + 1
        CHNewCode = "" & prepath_index & "|" & new_index
        nodesCount = -1
        ReDim Preserve nodesID(nodesCount)
        ReDim Preserve nodesCode(nodesCount)
        ReDim Preserve UnodesCode(nodesCount)
        ReDim Preserve nodesParentID(nodesCount)

        State()
        Sql = "Select * from Pharmacy_CATEGORY"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        If Dr.HasRows Then
        Else
        End If
        Dr.Close()
        If Trim(txtCategory.Text).Equals("") Then
            MsgBox("Please Enter the Category Data ", MsgBoxStyle.Information, Clinic)
            ' The arrays were emptied above; reloading them lets the next add count the rows.
            Fill_TreeView(Me.tvExpenses)
            Exit Sub
        End If

        ' The parent id is written as 0 in the SQL, so only the code and the name are bound.
        Sql = "Insert into Pharmacy_CATEGORY(Exp_Code,Exp_Name,Exp_ParentId,Exp_status) values(?,?,0,1)"
        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@Exp_Code", CHNewCode)
        cmd.Parameters.AddWithValue("@Exp_Name", Trim(Me.txtCategory.Text))
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        tvExpenses.Nodes.Clear()
        Fill_TreeView(Me.tvExpenses)
        txtCategory.Text = ""
    End Sub

    ''' <summary>
    ''' Leaves edit mode and drops the selection, so a later Save or Delete sees SelectedNode as
    ''' Nothing.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        Me.txtCategory.Text = ""
        Me.txtCategory.Enabled = True
        Me.txtName1.Text = ""
        Me.txtName1.Visible = False
        Me.txtName.Text = ""
        Me.txtName.Visible = False
        Me.Label5.Visible = False
        Me.Label2.Visible = False
        Me.cmdAddCat.Enabled = True
        SelectedNode = Nothing
        Me.Label6.Visible = False
        Me.txtName1.Enabled = True
        FormValidate(Me)
        Me.cmdSave.Visible = False
        Me.cmdDelete.Enabled = False
    End Sub

    ''' <summary>
    ''' Deletes the selected category and its subtree through getCode_ParentNodes with OperationType
    ''' 2. With no selection, getAllParentsCode throws NullReferenceException; getCode_ParentNodes
    ''' passes it on and this handler reports it.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        OperationType = 2
        Try
            ParentOne = False
            getCode_ParentNodes(ParentOne, SelectedNode)
        Catch ex As NullReferenceException
            MsgBox("You Should Select Category First To Delete it..", MsgBoxStyle.Information, Clinic)
            Exit Sub
        Catch ex1 As Exception
            If SelectedNode.Text = "" Then
                Exit Sub
            Else
                ParentOne = True
                txtCategory.Text = SelectedNode.Text
                txtName1.Text = ""
                getCode_ParentNodes(ParentOne, SelectedNode)
            End If
        End Try
        clearMe()

    End Sub


    ''' <summary>
    ''' Opens the sub-category entry step after a node is clicked: it shows txtName and Save and
    ''' makes txtName1 read-only while the child is being added. Without Access_ProdCat it only
    ''' offers the purchase page.
    ''' </summary>
    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click
        If Not MoSch.Access_ProdCat Then
            If MsgBox("This Module is allowed only in a higher version !, Would you like to register your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.software-vendor.example/pelnotro/Purchase_Orders_Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try

            Else
                Exit Sub

            End If

        Else
            txtName.Visible = True
            Me.Label5.Visible = True
            Me.cmdSave.Visible = True
            Me.txtName1.ReadOnly = True
        End If

    End Sub

    ''' <summary>
    ''' Each of the three Leave handlers replaces its box's text with the result of upper when focus
    ''' leaves the box.
    ''' </summary>
    Private Sub txtCategory_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCategory.Leave
        Me.txtCategory.Text = upper(Me.txtCategory.Text)
    End Sub

    Private Sub txtName1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName1.Leave
        Me.txtName1.Text = upper(Me.txtName1.Text)
    End Sub

    Private Sub txtName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.Leave
        Me.txtName.Text = upper(Me.txtName.Text)
    End Sub

End Class
