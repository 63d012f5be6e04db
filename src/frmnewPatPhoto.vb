''' <summary>
''' Manages customer photo records: each record ties a customer and an employee to a row in the
''' Rxphotos table and to a folder under images/CGPhoto/'&lt;doctor id&gt;'/&lt;text of
''' TextBox1&gt;. A customer is picked through the TextBox1 search panel and images are imported
''' into the thumbnail list. Save or Edit then copies those files into the folder and inserts or
''' updates the row, while clicking a row in gridPatPhoto loads the record back into the fields.
''' Sepatientid, rxid and doctorid describe the current record, allPathPhot and imagecoll hold the
''' imported files, and patientid filters the list that gridview builds. Save, Edit, Delete, the
''' slide show and the folder button check the folder with IsInCustomerPhotoFolder first, and
''' ClearME resets the form after each write. A separate group of routines renames a doctor's
''' CGPhoto folder and uses registry settings to lock and unlock it.
''' </summary>
Public Class frmnewPatPhoto
    ''' <summary>
    ''' Root under which images/CGPhoto lives; it starts as the program's base directory and the
    ''' Load handler replaces it when the database sits elsewhere.
    ''' </summary>
    Dim pathpat As String = System.AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' Key of the Rxphotos row chosen in gridPatPhoto; 0 means no row is chosen, and Delete does
    ''' nothing in that case.
    ''' </summary>
    Dim rxid As Integer
    ''' <summary>
    ''' Customer filter for gridview. The search-side panel sets it, Save and row clicks copy
    ''' Sepatientid into it, and 0 means the list is not filtered by customer.
    ''' </summary>
    Dim patientid As Integer
    Dim wCond As String = ""
    ''' <summary>
    ''' Maps an imported file's name (its last path segment) to its full source path; printing and
    ''' list removal look files up by the name shown in the thumbnail text.
    ''' </summary>
    Dim imagecoll As New Collection
    ''' <summary>
    ''' Comma-separated source paths of the imported images; Save and Edit copy each one into the
    ''' record folder.
    ''' </summary>
    Dim allPathPhot As String = ""
    ''' <summary>
    ''' photopath value of the last clicked grid row; import prepends it to allPathPhot when it is
    ''' not empty.
    ''' </summary>
    Dim tmpArrPhoto As String = ""
    ''' <summary>
    ''' Thumbnails shown in lvImgs; its image indices follow the order in which the images were
    ''' added.
    ''' </summary>
    Dim Limglst As New ImageList
    ''' <summary>
    ''' Counter GetIndexofImg uses to hand out thumbnail indices; the Load handler also borrows it
    ''' as a loop variable, and ClearList resets it to 0.
    ''' </summary>
    Dim i As Integer = 0
    Dim paientid As Integer
    ''' <summary>
    ''' Customer the record being edited or saved belongs to; 0 means none is chosen, and Save, Edit
    ''' and the folder button refuse to run in that case.
    ''' </summary>
    Dim Sepatientid As Integer
    Dim doctorid As Integer
    Dim Path As String
    Dim Data As String
    Dim Fil As String
    ''' <summary>
    ''' Suffix that encrypt appends to the folder name and that decrypt and Button3_Click_1 strip
    ''' off again by renaming.
    ''' </summary>
    Dim Ext As String = ".{645FF040-5081-101B-9F08-00AA002F954E}"
    Dim FileName As String
    Dim unsecfilepath As String
    Dim unsecpass As String
    Dim unsecget As String
    Dim globalfinal As String

    ''' <summary>
    ''' Encodes text for the folder lock's registry key and value with the program's password
    ''' encoder (PwdEncoder); the result is left in globalfinal.
    ''' </summary>
    Private Sub encryption(ByVal strText As String)
        globalfinal = PwdEncoder.EncryptPass(strText, "&%#@?,:*")
    End Sub

    Public Sub PrintImage()
        Return
    End Sub
    ''' <summary>
    ''' Hands out the image index for the next thumbnail. Display calls it before each Add, so the
    ''' count is that of the items already in the list. For the first file, i=0 and the count is 0,
    ''' so the test fails and the function returns its default, 0. For the second file, the count is
    ''' 1, so i becomes 1. For the third, the count is 2, so i becomes 2. The indices therefore
    ''' match the order of images in Limglst.
    ''' </summary>
    Public Function GetIndexofImg() As Integer
        If i < lvImgs.Items.Count Then
            i = i + 1
            Return i
        End If
    End Function


    Public Sub lvImgs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Return
    End Sub
    Public Sub ClearProperties()
        Return
    End Sub
    ''' <summary>
    ''' Loads each file into Limglst, which scales each image to the size Display set. A file that
    ''' fails to load is skipped here, and the same Bitmap load fails again in Display's loop, so
    ''' the list items and image indices stay in step.
    ''' </summary>
    Public Sub showimages(ByVal imgs() As String)
        For Each img As String In imgs
            Try
                pimg = New Bitmap(img)
                Limglst.Images.Add(pimg)
            Catch ex As Exception
            End Try
        Next
    End Sub

    Public Sub ReleaseResources()
        img.Dispose()
        pimg.Dispose()
    End Sub
    ''' <summary>
    ''' CInt rounds the quotient to the nearest even integer on a tie: 1536 bytes gives 1.5, which
    ''' becomes 2, and 2560 bytes gives 2.5, which also becomes 2.
    ''' </summary>
    Public Function ConvertToKB(ByVal bytes As Integer) As Integer
        Return CInt((bytes / 1024))
    End Function

    ''' <summary>
    ''' Each page the preview requests is drawn by RefreshImage with the same event arguments.
    ''' </summary>
    Private Sub imgPD_PrintPage(ByVal sender As Object, _
         ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
         Handles imgPD.PrintPage

        RefreshImage(e)
    End Sub

    ''' <summary>
    ''' Takes the file name from the first line of each selected thumbnail's text and looks up its
    ''' full path in imagecoll. Every selected photo is drawn at imgX, imgY on the same page, and
    ''' each bitmap is disposed right after drawing so the file is not held open.
    ''' </summary>
    Public Sub RefreshImage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim curPic As ListViewItem
        If lvImgs.SelectedItems.Count > 0 Then
            For Each curPic In lvImgs.SelectedItems
                Dim szInfo() As String = Microsoft.VisualBasic.Split(curPic.Text, vbCrLf) 'Showing Image Info 
                Dim imgP As Bitmap = New Bitmap(CStr(imagecoll(szInfo(0))))
                e.Graphics.DrawImage(imgP, New Point(imgX, imgY))
                imgP.Dispose()
            Next
        End If
    End Sub
    ''' <summary>
    ''' Resets the thumbnail index counter together with the images and list items, so that new
    ''' imports start at index 0 again.
    ''' </summary>
    Public Sub ClearList()
        i = 0
        Limglst.Images.Clear()
        lvImgs.Items.Clear()
    End Sub

    ''' <summary>
    ''' Confirms that the folder named in TextBox1 resolves strictly inside the doctor's own CGPhoto
    ''' directory. GetFullPath collapses segments such as "..", so a name like "..\x" resolves
    ''' outside the base and gives False. An empty name resolves to the base itself, is not longer
    ''' than it, and also gives False. Invalid path characters make GetFullPath throw, which is
    ''' caught and turned into False.
    ''' </summary>
    Private Function IsInCustomerPhotoFolder(ByVal doctor As Integer) As Boolean
        Try
            Dim baseDir As String = System.IO.Path.GetFullPath(pathpat & "images/CGPhoto/'" & doctor & "'/")
            Dim folder As String = System.IO.Path.GetFullPath(pathpat & "images/CGPhoto/'" & doctor & "'/" & TextBox1.Text)
            Return folder.Length > baseDir.Length AndAlso folder.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

#Region "Our Blody Code"

  
    ''' <summary>
    ''' Any error from starting the file is ignored.
    ''' </summary>
    Private Sub lvImgs_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        '/ Open clicked image file
        Try

            System.Diagnostics.Process.Start(imgPath4mlvimgs)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmdPrintImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        ' The preview draws the photos selected in the list through imgPD_PrintPage below.
        If lvImgs.SelectedItems.Count = 0 Then
            MsgBox("Select the photo to print", , msgTitle)
            Exit Sub
        End If
        ' The first line of the first selected item's text is its file name.
        imgName = Split(lvImgs.SelectedItems(0).Text, vbCrLf)(0)
        ' Removing before adding keeps exactly one subscription, so repeated clicks do not make
        ' each page draw twice.
        RemoveHandler frmPrintPreview.imgpd.PrintPage, AddressOf imgPD_PrintPage
        AddHandler frmPrintPreview.imgpd.PrintPage, AddressOf imgPD_PrintPage
        frmPrintPreview.MdiParent = Me.MdiParent
        frmPrintPreview.Show()
    End Sub
    Private Sub frmPatPhoto_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
       
        ' Runs Normalizeall when the form closes.
        Normalizeall()
    End Sub
    Private Sub frmPatPhoto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Colours the buttons from the shared colour settings before any data is loaded.
        ApplyFormat(dtpDate)
       
        Me.cmdClear1.BackColor = cmd_clear
        Me.cmdSave.BackColor = cmd_save
        Me.cmdEdit.BackColor = cmd_edit
        Me.cmdClear.BackColor = cmd_clear
        Me.cmdDelete.BackColor = cmd_delete
        Me.cmdprint.BackColor = cmd_print
        Me.Button2.BackColor = cmd_search
        Me.cmdedit2.BackColor = cmd_edit
        Me.cmdClearList.BackColor = cmd_delete

        ' When the database is not in the default place, the photo root is the database path minus
        ' its last two segments. "D:\data\database\PelnoTro08.mdb" gives "D:\data\".
        ' "\\srv\share\db\x.mdb" splits with two leading empty parts, each turned back into "\",
        ' giving "\\srv\share\".
        If appPath <> AppDomain.CurrentDomain.BaseDirectory & "Database/PelnoTro08.mdb" Then
            Dim str As Object
            str = appPath.Split("\/".ToCharArray)
            Dim MainstrPath As String = ""

            ' The loop uses the class field i, so i holds a leftover value afterwards; ClearME at
            ' the end of Load calls ClearList, which puts it back to 0 before any import. The
            ' upper bound str.Length - 3 drops the file name and its folder, and each kept segment
            ' is followed by "/".
            For i = 0 To str.Length - 3
                If str(i) = "" Then
                    MainstrPath &= "/"
                Else
                    MainstrPath &= str(i) & "/"
                End If
            Next
            pathpat = MainstrPath

        End If
      
        ' The doctor combo gets a "-Select-" entry and an "-Add New-" entry. Index 0 counts as no
        ' doctor in Save and Edit, and choosing index 1 opens the staff form in
        ' cmbdoctor_SelectedIndexChanged.
        LoadComboAdd(Me.cmbdoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & Doctors_Ava.allEmp & ")   order by emp_firstname", "-Select-", "-Add New-", 0)
        LoadCombo(Me.cmbsedoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & Doctors_Ava.allEmp & ")   order by emp_firstname", "-Select-", 0)

        CL_DateFormat(dtpDate)
        ' gridview runs before ClearME so the grid is filled at once; ClearME then refreshes it
        ' again with the fields reset.
        gridview()
        ClearME()
        ' Changing these indexes fires the search handlers. TextBox1 and txtsepat are empty at
        ' this point, so the handlers only zero patientid and return.
        Me.cmbpn.SelectedIndex = 1
        Me.cmbrec.SelectedIndex = 1

        Me.ComboBox2.SelectedIndex = 1
        Me.ComboBox3.SelectedIndex = 1
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ClearME()

    End Sub
    Private Sub txtSePatient_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSePatient.TextChanged
        gridview()
    End Sub
    Private Sub cmbSePatient_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSePatient.SelectedIndexChanged
        gridview()
    End Sub
    ''' <summary>
    ''' Emptying txtsepat reruns SearchCustomersOfSearchGroup, which sets patientid to 0. patientid is also zeroed before
    ''' gridview so the list is not left filtered to the last customer.
    ''' </summary>
    Private Sub ClearME()
        txtNotes.Text = ""
        Sepatientid = 0
        TextBox1.Text = ""
        Panel2.Visible = False
        cmbdoctor.SelectedIndex = 0
        cmbsedoctor.SelectedIndex = 0
        dtpDate.Value = Now()
        txtSePatient.Text = ""
        txtsepat.Text = ""
        cmdedit2.Enabled = False
        tmpArrPhoto = ""
        allPathPhot = ""
        patientid = 0
        txtsepat.Text = ""
        panpat.Visible = False
        gridview()
        cmdSave.Enabled = True
        FormValidate(Me)
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
        Err.Clear()
        ' Also resets the thumbnail index counter.
        ClearList()
        ApplyFormat(dtpDate)
    End Sub
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear1.Click
        ClearME()
    End Sub
    ''' <summary>
    ''' Reads the clicked row by column position, so the order must match the SELECT in gridview: 0
    ''' patientId, 1 name, 2 Photo_dt, 3 Notes, 4 photopath, 6 rxid, 7 doctorid. A DBNull doctor id
    ''' becomes 0, which selects nothing in the combo.
    ''' </summary>
    Private Sub gridPatPhoto_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridPatPhoto.CellClick
        Try
            With Me.gridPatPhoto
                Dim rin As Short = .CurrentCell.RowIndex
                rxid = CType(.Rows(rin).Cells(6).Value.ToString, Integer)
                Sepatientid = CType(.Rows(rin).Cells(0).Value, Integer)
                TextBox1.Text = .Rows(rin).Cells(1).Value.ToString
                ' Setting TextBox1.Text runs SearchCustomers, which shows the search panel, so it is hidden
                ' again after the assignment.
                Panel2.Visible = False
                dtpDate.Value = CDate(.Rows(rin).Cells(2).Value.ToString)
                txtNotes.Text = .Rows(rin).Cells(3).Value.ToString
                tmpArrPhoto = .Rows(rin).Cells(4).Value.ToString
                SelectCombo(Me.cmbdoctor, CInt(Val(IIf(IsDBNull(.Rows(rin).Cells(7).Value) = True, 0, .Rows(rin).Cells(7).Value))), "")

            End With
        Catch obj As Exception
            MsgBox(obj.Message)
        End Try


        ' These lines run even when reading the row failed. They switch the form to edit mode:
        ' Edit and Delete are enabled and Save is disabled.
        patientid = Sepatientid

        doctorid = GetItemData(Me.cmbdoctor)
        Me.cmdEdit.Enabled = True
        Me.cmdedit2.Enabled = True
        Me.cmdDelete.Enabled = True
        FormValidate(Me)
        Me.cmdSave.Enabled = False
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' Nothing is chosen until a grid row is clicked.
        If rxid = 0 Then Exit Sub
        Try

            'Remove
            If Not IsInCustomerPhotoFolder(GetItemData(Me.cmbdoctor)) Then Throw New System.IO.DirectoryNotFoundException()
            ' The row is deleted only once the folder is empty. Directory.Delete is not recursive,
            ' and a folder with files is opened in the shell instead so the user can empty it.
            If System.IO.Directory.GetFiles(pathpat & "images/CGPhoto/'" & GetItemData(Me.cmbdoctor) & "'/" & TextBox1.Text).Length = 0 Then
                System.IO.Directory.Delete(pathpat & "images/CGPhoto/'" & GetItemData(Me.cmbdoctor) & "'/" & TextBox1.Text)

                State()
                Sql = "delete from Rxphotos where rxid=" & rxid
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                MsgBox(msgDeleted, MsgBoxStyle.OkOnly, msgTitle)


                gridview()
                ClearME()
                ClearList()

            Else
                MsgBox("can not delete this folder,must empty the folder", , msgTitle)
                Try
                    System.Diagnostics.Process.Start(pathpat & "images/CGPhoto/'" & GetItemData(Me.cmbdoctor) & "'/" & TextBox1.Text)
                Catch ex As Exception
                End Try

            End If


        Catch ee As Exception
            ' Any exception in the try block lands here, including a failed folder check or a
            ' missing folder (GetFiles throws). In that case the Rxphotos row is deleted without
            ' touching the disk.
            State()
            Sql = "delete from Rxphotos where rxid=" & rxid
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            MsgBox(msgDeleted, MsgBoxStyle.OkOnly, msgTitle)


            gridview()
            ClearME()
            ClearList()
        End Try


    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If TextValidation(Me) = False Then Exit Sub

        ' Without the Access_XRay permission, Save stops here after offering the upgrade page.
        If Not Access_XRay Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                'Upgrade
                Try
                    System.Diagnostics.Process.Start("http://www.vendor.example/upgrade/Purchase_Orders_Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Company)
                End Try
            End If
            Exit Sub

        End If

        ' The new record takes the customer chosen through the TextBox1 search and the doctor from
        ' the combo; both must be set, and the folder name must pass the containment check.
        patientid = Sepatientid
        doctorid = GetItemData(Me.cmbdoctor)
        If Sepatientid = 0 Then
            Err.SetError(Me.TextBox1, "Cannot leave this Field blank")
            Exit Sub
        ElseIf cmbdoctor.SelectedIndex = 0 Then
            Err.SetError(Me.cmbdoctor, "Cannot leave this Field blank")
            Exit Sub
        ElseIf Not IsInCustomerPhotoFolder(doctorid) Then
            Err.SetError(Me.TextBox1, "Invalid folder name")
            Exit Sub
        End If

        State()
        ' The shared reader is closed before cmd is reused, because the shared command and
        ' connection are used again here.
        Dr.Close()
        cmd.CommandText = "select Rxphotos.patientId from Rxphotos where patientId=" & Sepatientid & " and doctorid=" & GetItemData(Me.cmbdoctor)
        Dr = cmd.ExecuteReader
        ' Only one record is allowed for each customer and doctor pair; if one exists, nothing is
        ' copied or inserted.
        If Dr.Read Then
            MsgBox("The Customer already exists", MsgBoxStyle.Information, msgTitle)
            Exit Sub
        End If
        If Not System.IO.Directory.Exists(pathpat & "images/CGPhoto/'" & doctorid & "'/" & TextBox1.Text) Then System.IO.Directory.CreateDirectory(pathpat & "images/CGPhoto/'" & doctorid & "'/" & TextBox1.Text)

        ' When nothing was imported, Split returns one empty string; File.Copy then throws, the
        ' error is swallowed, and strPath stays empty.
        Dim files As Object = Split(allPathPhot, ",")
        Dim newfiles As String
        Dim strPath As String = ""
        For Each newfiles In files
            Dim str As String()
            str = newfiles.Split("\/".ToCharArray)
            Try

                ' The substring keeps the leading backslash, e.g. "C:\pics\a.jpg" gives "\a.jpg",
                ' which is appended straight to the folder. A file already present by that name is
                ' overwritten.
                System.IO.File.Copy(newfiles, pathpat & "images/CGPhoto/'" & doctorid & "'/" & TextBox1.Text & newfiles.Substring(newfiles.LastIndexOfAny("\/".ToCharArray)), True)
                ' The local loop variable is rewritten to the destination path, and the copied
                ' paths are collected in strPath.
                newfiles = pathpat & "images/CGPhoto/'" & doctorid & "'/" & TextBox1.Text & newfiles.Substring(newfiles.LastIndexOfAny("\/".ToCharArray))
                If strPath = "" Then
                    strPath = newfiles
                Else
                    strPath = strPath & "," & newfiles
                End If
            Catch ex As Exception

            End Try
        Next
        If Not strPath = "" Then allPathPhot = strPath
        State()
        ' Quotes in the notes and the folder name are doubled for the SQL literal, and the date is
        ' written with LocalFormat.
        cmd.CommandText = "insert into Rxphotos(patientId,Photo_dt,Notes,photopath,doctorid)values('" & Sepatientid & "','" & Format(dtpDate.Value, LocalFormat) & "','" & Replace(Trim(txtNotes.Text), "'", "''") & "','" & pathpat & "images/CGphoto/" & doctorid & "/" & Replace(TextBox1.Text, "'", "''") & "','" & GetItemData(Me.cmbdoctor) & "')" 'For New Recod
        cmd.ExecuteNonQuery()
        MsgBox(msgSuccess, MsgBoxStyle.OkOnly, msgTitle)
        ' ClearME resets patientid before gridview runs, so the refreshed list is unfiltered.
        ClearME()
        gridview()
        ClearList()
    End Sub
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Same permission gate as Save, placed before any validation.
        If Not Access_XRay Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                'Upgrade
                Try
                    System.Diagnostics.Process.Start("http://www.vendor.example/upgrade/Purchase_Orders_Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Company)
                End Try
            End If
            Exit Sub
        End If
        edit()
    End Sub

    ''' <summary>
    ''' Runs the checks Save uses, then updates the row for the current rxid with the values on
    ''' screen and copies any newly imported files into the folder. Unlike Save, it does not look
    ''' for a duplicate customer and doctor pair.
    ''' </summary>
    Public Sub edit()
        If Sepatientid = 0 Then
            Err.SetError(Me.TextBox1, "Cannot leave this Field blank")
            Exit Sub
        ElseIf cmbdoctor.SelectedIndex = 0 Then
            Err.SetError(Me.cmbdoctor, "Cannot leave this Field blank")
            Exit Sub
        ElseIf Not IsInCustomerPhotoFolder(GetItemData(Me.cmbdoctor)) Then
            Err.SetError(Me.TextBox1, "Invalid folder name")
            Exit Sub
        End If

        If Not System.IO.Directory.Exists(Me.pathpat & "images/CGPhoto/'" & GetItemData(Me.cmbdoctor) & "'/'" & TextBox1.Text) Then System.IO.Directory.CreateDirectory(Me.pathpat & "images/CGPhoto/'" & GetItemData(Me.cmbdoctor) & "'/" & TextBox1.Text)

        Dim files As Object = Split(allPathPhot, ",")
        Dim newfiles As String
        Dim strPath As String = ""
        For Each newfiles In files
            Dim str As String()
            str = newfiles.Split("\/".ToCharArray)
            Try

                ' Each copy overwrites a file of the same name, and a failed copy is skipped
                ' silently.
                System.IO.File.Copy(newfiles, Me.pathpat & "images/CGPhoto/'" & GetItemData(Me.cmbdoctor) & "'/" & TextBox1.Text & newfiles.Substring(newfiles.LastIndexOfAny("\/".ToCharArray)), True)
                newfiles = Me.pathpat & "images/CGPhoto/'" & GetItemData(Me.cmbdoctor) & "'/" & TextBox1.Text & newfiles.Substring(newfiles.LastIndexOfAny("\/".ToCharArray))
                If strPath = "" Then
                    strPath = newfiles
                Else
                    strPath = strPath & "," & newfiles & ","
                End If
            Catch ex As Exception

            End Try
        Next
        State()
        ' doctorid in the photopath is the value set by the last row click or Save, while the
        ' doctorid column takes the combo's current value.
        Sql = "update Rxphotos set patientId='" & Sepatientid & "',Photo_dt='" & Format(dtpDate.Value, LocalFormat) & "',Notes='" & Replace(Trim(txtNotes.Text), "'", "''") & "',photopath='" & pathpat & "images/CGphoto/" & doctorid & "/" & Replace(TextBox1.Text, "'", "''") & "',doctorid=" & GetItemData(Me.cmbdoctor) & " where rxid=" & rxid 'For Editing Record
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        MsgBox(msgEdited, MsgBoxStyle.OkOnly, msgTitle)

        ClearME()
        ' imagecoll is cleared here and where an import starts afresh.
        imagecoll.Clear()
        gridview()
        ClearList()
    End Sub
    Public Sub ImportImagesOnCell()
        Return
    End Sub
    Private Sub cmdSlide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSlide.Click
        ' The record's photos are the files in its folder, the one View Photo opens.
        Dim folder As String = pathpat & "images/CGPhoto/'" & GetItemData(Me.cmbdoctor) & "'/" & TextBox1.Text
        ' No photos are shown unless a customer is chosen, the folder name passes the containment
        ' check, and the folder exists.
        If Sepatientid = 0 OrElse Not IsInCustomerPhotoFolder(GetItemData(Me.cmbdoctor)) OrElse Not System.IO.Directory.Exists(folder) Then
            MsgBox("no photo to display")
            Exit Sub
        End If
        ' Every file in the folder is passed to the slide form, whatever its type.
        frmSlide.Photos = System.IO.Directory.GetFiles(folder)
        frmSlide.MdiParent = Me.MdiParent
        frmSlide.Show()
    End Sub

    Private Sub tmrSShow_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSShow.Tick
        Return
    End Sub
    Private Sub txtNotes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNotes.Leave
        txtNotes.Text = upper(txtNotes.Text)
    End Sub
#End Region


    ''' <summary>
    ''' Opens the record folder in the shell. A missing folder makes Process.Start throw, which is
    ''' reported as having no photo to display.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Sepatientid = 0 Then
            Err.SetError(Me.TextBox1, "Cannot leave this Field blank")
            Exit Sub
        ElseIf cmbdoctor.SelectedIndex = 0 Then
            Err.SetError(Me.cmbdoctor, "Cannot leave this Field blank")
            Exit Sub
        End If
        If Not IsInCustomerPhotoFolder(GetItemData(Me.cmbdoctor)) Then
            MsgBox("no photo to display")
            Exit Sub
        End If
        Try
            System.Diagnostics.Process.Start(pathpat & "images/CGPhoto/'" & GetItemData(Me.cmbdoctor) & "'/" & TextBox1.Text)
        Catch ex As Exception
            MsgBox("no photo to display")
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        gridview()
    End Sub

    ''' <summary>
    ''' Builds the filter from the search doctor (skipped at index 0, "-Select-") and patientid
    ''' (skipped at 0), joining them with "and". For example, doctor 5 with customer 12 gives
    ''' "Rxphotos.doctorid=5 and Rxphotos.patientId=12". The query returns the top 10 records by
    ''' descending patientId.
    ''' </summary>
    Private Sub gridview()
        wCond = ""
        If cmbsedoctor.SelectedIndex <> 0 Then
            If wCond = "" Then
                wCond = "Rxphotos.doctorid=" & GetItemData(Me.cmbsedoctor)
            Else
                wCond &= " and Rxphotos.doctorid=" & GetItemData(Me.cmbsedoctor)
            End If
        End If

        If patientid <> 0 Then
            If wCond = "" Then
                wCond = "Rxphotos.patientId=" & patientid
            Else
                wCond &= " and Rxphotos.patientId=" & patientid
            End If
        End If
        State()
        ' ds is shared with the customer searches, so its tables are cleared before refilling.
        ds.Tables.Clear()
        If wCond <> "" Then
            cmd.CommandText = "SELECT Top 10 Rxphotos.patientId,IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) as name, Rxphotos.Photo_dt, Rxphotos.Notes, Rxphotos.photopath, Rxphotos.photonum,Rxphotos.rxid,Rxphotos.doctorid,employees.emp_firstname + ' ' + employees.emp_lastname " & _
                              "FROM (Rxphotos INNER JOIN PATIENT_DETAILS ON Rxphotos.patientId = PATIENT_DETAILS.patientId)INNER JOIN employees on Rxphotos.doctorid=employees.empId where (" & wCond & ") Order By Rxphotos.patientId DESC"
        Else
            cmd.CommandText = "SELECT Top 10 Rxphotos.patientId,IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) as name, Rxphotos.Photo_dt, Rxphotos.Notes, Rxphotos.photopath, Rxphotos.photonum,Rxphotos.rxid,Rxphotos.doctorid,employees.emp_firstname + ' ' + employees.emp_lastname " & _
                              "FROM (Rxphotos INNER JOIN PATIENT_DETAILS ON Rxphotos.patientId = PATIENT_DETAILS.patientId)INNER JOIN employees on Rxphotos.doctorid=employees.empId Order By Rxphotos.patientId DESC"
        End If
        
        ad.SelectCommand = cmd
        ad.Fill(ds, "Rxphotos")
        With Me.gridPatPhoto
            .DataSource = ds.Tables("Rxphotos")
            ' Column indices follow the SELECT order; gridPatPhoto_CellClick reads these same
            ' positions, so both must change together.
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Customer Name"
            .Columns(2).HeaderCell.Value = "Date"
            .Columns(8).HeaderCell.Value = "Employee"
            .Columns(7).Visible = False

            .Columns(2).DefaultCellStyle.Format = DateFormate
            .Columns(3).HeaderCell.Value = "Notes"
            .Columns(4).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
        End With

    End Sub

    Private Sub cmdimport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdimport.Click

        If Not Access_XRay Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                'Upgrade
                Try
                    System.Diagnostics.Process.Start("http://www.vendor.example/upgrade/Purchase_Orders_Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Company)
                End Try
            End If
            Exit Sub
        End If

        ' Each import replaces the earlier one: thumbnails, the index counter, pending paths and
        ' the name map are all reset.
        i = 0
        Limglst.Images.Clear()
        lvImgs.Items.Clear()
        tmpArrPhoto = ""
        allPathPhot = ""
        imagecoll.Clear()
        Dim op As New OpenFileDialog
        op.Filter = "Image Files (*.jpg;*.gif;*.bmp)|*.jpg;*.gif;*.bmp|All Files (*.*)|*.*"
        op.Multiselect = True
        op.Title = "Select Image Files"
        If op.ShowDialog = DialogResult.OK Then
            Dim f As String
            For Each f In op.FileNames

                Dim filename As String = ""
                filename = f.Substring(f.LastIndexOfAny("\/".ToCharArray))

                If allPathPhot = "" Then
                    allPathPhot = f
                Else
                    allPathPhot &= "," & f
                End If
                ' tmpArrPhoto was emptied above, so here it is always empty.
                If Not tmpArrPhoto = "" Then allPathPhot = tmpArrPhoto & "," & allPathPhot

                Dim str As String() = f.Split("\/".ToCharArray)
                ' After reversing, str(0) is the file name. A second file with the same name,
                ' compared without regard to case, makes Collection.Add throw; the error is
                ' swallowed, so the first path stays mapped.
                System.Array.Reverse(str)
                ' Add the file name as the key
                Try
                    imagecoll.Add(Item:=f, Key:=str(0))
                Catch ex As Exception
                End Try

                Try
                    ' When SelectedDirectory exists, each file is also copied there without
                    ' overwriting, so an existing file of the same name raises the message box.
                    If System.IO.Directory.Exists(SelectedDirectory) Then
                        System.IO.File.Copy(f, SelectedDirectory & "/" & str(0))
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End Try

            Next

            ' Display builds the thumbnails from the same file array.
            Display(op.FileNames)
        End If
    End Sub
    ''' <summary>
    ''' Shows the wait cursor while thumbnails load. Image size and colour depth are set before
    ''' showimages adds the images, so every thumbnail is scaled to that size.
    ''' </summary>
    Public Sub Display(ByVal files() As String)
        Cursor.Current = Cursors.WaitCursor

        Dim file As String

        Dim thmbNailsizePx As Boolean
        ' A width or height of 0 falls back to 100 by 90, which is also written back to the shared
        ' settings.
        If thmbNailWidth = Nothing OrElse thmbNailHeight = Nothing Then
            thmbNailsizePx = False
        Else
            thmbNailsizePx = True
        End If

        If thmbNailsizePx = True Then
            Limglst.ImageSize = New Size(thmbNailWidth, thmbNailHeight)
        Else
            thmbNailWidth = 100
            thmbNailHeight = 90
            Limglst.ImageSize = New Size(thmbNailWidth, thmbNailHeight)
        End If
        Limglst.ColorDepth = ColorDepth.Depth32Bit
        showimages(files)
        Try
            lvImgs.LargeImageList = Limglst

        Catch obj As Exception

        End Try
        For Each file In files
            Try
                Dim oThmbNailView As Bitmap = New Bitmap(file)
                Dim lvTnFileInfo As System.IO.FileInfo = New System.IO.FileInfo(file)
                Dim chkBox As New System.Windows.Forms.CheckBox

                ' The item text is the file name and the pixel size on two lines; RefreshImage and
                ' clearlist1 read the name back from the first line.
                lvImgs.Items.Add(lvTnFileInfo.Name & vbCrLf & oThmbNailView.Width & " x " & oThmbNailView.Height, GetIndexofImg())
                oThmbNailView.Dispose()
            Catch obj As Exception
            End Try
        Next
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearList.Click
        clearlist1()
    End Sub
    ''' <summary>
    ''' With items selected, only those are removed. With none selected, the whole list is cleared
    ''' after confirmation. The Edit button is disabled once the list is empty.
    ''' </summary>
    Private Sub clearlist1()
        If lvImgs.Items.Count > 0 Then
            If lvImgs.SelectedItems.Count > 0 Then
                If MsgBox("Are you sure to Delete Selected Image(s) ?", MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
                    
                    Dim obj As ListViewItem
                    For Each obj In lvImgs.SelectedItems
                        lvImgs.Items.Remove(obj)
                        ' Wrapping in commas removes only whole entries. For example,
                        ' "C:\a.jpg,C:\b.jpg" becomes ",C:\a.jpg,C:\b.jpg,"; replacing
                        ' ",C:\a.jpg," with "," leaves ",C:\b.jpg,", and trimming the commas gives
                        ' "C:\b.jpg".
                        allPathPhot = Replace("," & allPathPhot & ",", "," & imagecoll(Split(obj.Text, vbCrLf)(0)) & ",", ",").Trim(","c)
                    Next
                End If
            Else
                If MsgBox("Are you sure to Delete all Images ?", MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then

                    ClearList()
                    tmpArrPhoto = ""
                    allPathPhot = ""
                End If
            End If
        End If
        If lvImgs.Items.Count = 0 Then

            cmdEdit.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Locks the doctor's CGPhoto folder. It encodes "1" and the folder path with Ext appended,
    ''' saves them as a value under the Folder/Lock registry settings keyed by the encoded path, and
    ''' renames the folder by appending Ext. All errors are swallowed.
    ''' </summary>
    Private Sub encrypt()
        Dim cmyCollec, cmyfinal As String
        Try
            Path = Me.pathpat & "CGPhoto\'" & GetItemData(Me.cmbdoctor) & "'"
            Data = "CGPhoto\'" & GetItemData(Me.cmbdoctor) & "'"
            Fil = Me.pathpat
            If UCase(Path) <> UCase("C:\WINNT") And UCase(Data) <> UCase("desktop") Then
                cmyfinal = Path & Ext
                'Encryption proccess for PASSWORD
                cmyCollec = "1"
                globalfinal = ""
                encryption(cmyCollec)
                cmyCollec = globalfinal
                globalfinal = ""
                encryption(cmyfinal)
                cmyfinal = globalfinal
                SaveSetting("Folder", "Lock", cmyfinal, cmyCollec)
                FileName = Fil & Data & Ext
                Rename(Fil & Data, FileName)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Unlocks the folder renamed by encrypt. It encodes the suffixed path and "1" the same way,
    ''' reads the stored value, and renames the folder back only when the two match. globalfinal is
    ''' cleared before each encoding, which writes its result there.
    ''' </summary>
    Private Sub decrypt()
        Try
            Path = Me.pathpat & "CGPhoto\'" & GetItemData(Me.cmbdoctor) & "'" & Ext
            Data = "CGPhoto\'" & GetItemData(Me.cmbdoctor) & "'"
            Fil = Me.pathpat
            FileName = Fil & Data
            unsecfilepath = Path
            unsecpass = "1"
            globalfinal = ""
            encryption(unsecfilepath)
            unsecfilepath = globalfinal
            globalfinal = ""
            encryption(unsecpass)
            unsecpass = globalfinal
            unsecget = GetSetting("Folder", "Lock", unsecfilepath, "")

            If unsecget = unsecpass Then
                Rename(Path, FileName)
                ' After a successful unlock, Path is left holding the base directory.
                Path = Fil
            End If
        Catch ex As Exception
        End Try
    End Sub

   
    Private Sub frmnewPatPhoto_MaximumSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MaximumSizeChanged

    End Sub

   
    ''' <summary>
    ''' Works like decrypt but on a folder named by the quoted doctor id directly under pathpat,
    ''' with no CGPhoto segment.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Path = Me.pathpat & "'" & GetItemData(Me.cmbdoctor) & "'" & Ext
            Data = "'" & GetItemData(Me.cmbdoctor) & "'"
            Fil = Me.pathpat
            FileName = Fil & Data
            unsecfilepath = Path
            unsecpass = "1"
            globalfinal = ""
            encryption(unsecfilepath)
            unsecfilepath = globalfinal
            globalfinal = ""
            encryption(unsecpass)
            unsecpass = globalfinal
            unsecget = GetSetting("Folder", "Lock", unsecfilepath, "")

            If unsecget = unsecpass Then
                Rename(Path, FileName)
                Path = Fil
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmnewPatPhoto_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    
    ''' <summary>
    ''' Shares the Edit button's permission gate and validation, then calls edit.
    ''' </summary>
    Private Sub Button3_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit2.Click
        If TextValidation(Me) = False Then Exit Sub

        If Not Access_XRay Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                'Upgrade
                Try
                    System.Diagnostics.Process.Start("http://www.vendor.example/upgrade/Purchase_Orders_Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Company)
                End Try
            End If
            Exit Sub

        End If
        
        edit()

    End Sub

    Private Sub cmbdoctor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbdoctor.SelectedIndexChanged
        If cmbdoctor.SelectedIndex = 1 Then

            Frm_Enum = FormName.newpatphoto
            ' closeallButNotThis is called with this form before the staff form opens.
            closeallButNotThis(Me, Frm_Enum, True)
            My.Forms.frmDoctorStuff.Show()
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        SearchCustomers()
    End Sub


#Region "subNumbersearch"

    ''' <summary>
    ''' An empty search box only zeroes patientid and leaves the panel as it is. Otherwise the
    ''' search runs in numeric mode when the text is numeric, using the modes chosen in cmbpn and
    ''' cmbrec. The results panel is shown even if the search throws.
    ''' </summary>
    Private Sub SearchCustomers()
        Dim N As Boolean = False
        Try


            If Trim(TextBox1.Text) = "" Then
                patientid = 0
                Exit Sub
            End If
            N = IsNumeric(Trim(TextBox1.Text))
            Me.DataGridView1.DataSource = PatientSearch(N, cmbpn.SelectedIndex, cmbrec.SelectedIndex, Trim(TextBox1.Text))
            With Me.DataGridView1
                ' Only the customer name (column 1) and mobile (column 4) stay visible; column 0,
                ' the id, is what DataGridView1_CellClick reads.
                .Columns(0).Visible = False
                .Columns(1).HeaderCell.Value = "Customer"
                .Columns(4).HeaderCell.Value = "Mobile"
                .Columns(3).Visible = False
                .Columns(2).Visible = False
                .Columns(5).Visible = False
                .Columns(6).Visible = False
                .Columns(7).Visible = False
            End With

        Catch obj As Exception

        End Try

        Me.DataGridView1.Visible = True
        Me.Panel2.Visible = True
        Me.PictureBox1.Visible = True
    End Sub
    ''' <summary>
    ''' A numeric search text matches the start of the mobile number; any other text matches the
    ''' start of the first or last name. Both are limited to customers whose doctor is in allEmp.
    ''' wCondition is always empty at each check, so the first branch is taken.
    ''' </summary>
    Private Sub subGridPatient(ByVal N As Boolean)
        Dim wCondition As String = ""
        If N = True Then
            If Not Trim(TextBox1.Text) = "" Then
                If wCondition = "" Then
                    wCondition = "(patient_Details.patient_mobile like '" & Replace(Trim(TextBox1.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                Else
                    wCondition = " and (patient_Details.patient_mobile like '" & Replace(Trim(TextBox1.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                End If
            End If
        Else

            If Not Trim(TextBox1.Text) = "" Then
                If wCondition = "" Then
                    wCondition = "(PATIENT_DETAILS.patient_firstname like '" & Replace(Trim(TextBox1.Text), "'", "''") & "%' or patient_Details.patient_lastname like '" & Replace(Trim(TextBox1.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                Else
                    wCondition = " and (PATIENT_DETAILS.patient_firstname like '" & Replace(Trim(TextBox1.Text), "'", "''") & "%' or patient_Details.patient_lastname like '" & Replace(Trim(TextBox1.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                End If
            End If
        End If
        State()
        ds.Tables.Clear()

        ' The selected columns are, in order: id, display name (the first name alone for
        ' companies), owner flag, owner type, mobile, then the name parts. Grouping by all of them
        ' collapses duplicate rows.
        Sql = "SELECT PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, PATIENT_DETAILS.Pet_Owner_SP, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') AS [Owner Type], PATIENT_DETAILS.patient_mobile AS Mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname FROM(PATIENT_DETAILS)"
        If Not wCondition = "" Then
            Sql = Sql & " where (" & wCondition & ") GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        Else
            Sql = Sql & " GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        End If

        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "PATIENT_DETAILS")
        Me.DataGridView1.DataSource = ds.Tables("PATIENT_DETAILS")
        With Me.DataGridView1
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Customer"
            .Columns(4).HeaderCell.Value = "Mobile"
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
        End With
    End Sub
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Try
            Dim selectedSerial As Integer
            With Me.DataGridView1
                selectedSerial = .CurrentCell.RowIndex
                ' The chosen customer becomes the record's customer, and Save is enabled for a new
                ' record.
                Sepatientid = CType(.Rows(selectedSerial).Cells(0).Value, Integer)
                TextBox1.Text = .Rows(selectedSerial).Cells(1).Value.ToString()
                Me.cmdSave.Enabled = True
            End With
            ' Assigning TextBox1.Text above reran SearchCustomers and reopened this panel, so hiding it has
            ' to come last.
            Panel2.Visible = False

        Catch ex As Exception
        End Try
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Panel2.Visible = False
    End Sub
#End Region

    Private Sub txtsepat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsepat.TextChanged
        SearchCustomersOfSearchGroup()
    End Sub

#Region "subNumbersearch1"
    ''' <summary>
    ''' The same search as SearchCustomers, but for the customer filter of the record list.
    ''' ComboBox3 and ComboBox2 supply the two search modes, and the results go to gridsepat in
    ''' panpat. Emptying the box zeroes patientid, so the next gridview call is no longer filtered
    ''' by customer.
    ''' </summary>
    Private Sub SearchCustomersOfSearchGroup()
        Dim N As Boolean = False

        Try
            If Trim(txtsepat.Text) = "" Then
                patientid = 0
                Exit Sub
            End If
            N = IsNumeric(Trim(txtsepat.Text))

            Me.gridsepat.DataSource = PatientSearch(N, Me.ComboBox3.SelectedIndex, Me.ComboBox2.SelectedIndex, Trim(txtsepat.Text))
            With Me.gridsepat
                .Columns(0).Visible = False
                .Columns(1).HeaderCell.Value = "Customer"
                .Columns(4).HeaderCell.Value = "Mobile"
                .Columns(3).Visible = False
                .Columns(2).Visible = False
                .Columns(5).Visible = False
                .Columns(6).Visible = False
                .Columns(7).Visible = False
            End With

        Catch obj As Exception

        End Try
        Me.gridsepat.Visible = True

        Me.panpat.Visible = True
        Me.picExit.Visible = True
    End Sub

    ''' <summary>
    ''' The parameter N is overwritten and unused. A filter is added only when cmbSePatient is at
    ''' index 3; it matches the text anywhere in the first or last name, limited to All_Doctors. The
    ''' display name also includes the middle initial.
    ''' </summary>
    Private Sub subGridResult1(ByVal N As Boolean)
        Dim wCondition As String = ""
        N = False
        If Not Trim(txtSePatient.Text) = "" Then
            If cmbSePatient.SelectedIndex = 3 Then
                If wCondition = "" Then
                    wCondition = "(PATIENT_DETAILS.patient_firstname like '%" & Replace(Trim(txtSePatient.Text), "'", "''") & "%' or patient_Details.patient_lastname like '%" & Replace(Trim(txtSePatient.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & All_Doctors & ")"
                Else
                    wCondition = " and (PATIENT_DETAILS.patient_firstname like '%" & Replace(Trim(txtSePatient.Text), "'", "''") & "%' or patient_Details.patient_lastname like '%" & Replace(Trim(txtSePatient.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & All_Doctors & ")"
                End If
            End If
            

        End If
        State()
        ds.Tables.Clear()

        Sql = "SELECT PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, PATIENT_DETAILS.Pet_Owner_SP, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') AS [Owner Type], PATIENT_DETAILS.patient_mobile AS Mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname FROM(PATIENT_DETAILS)"
        If Not wCondition = "" Then
            Sql = Sql & " where (" & wCondition & ") GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        Else
            Sql = Sql & " GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        End If

        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "PATIENT_DETAILS")
        Me.gridsepat.DataSource = ds.Tables("PATIENT_DETAILS")
        With Me.gridsepat
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Customer"
            .Columns(4).HeaderCell.Value = "Mobile"
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False

        End With


    End Sub
    Private Sub gridsepat_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridsepat.CellClick
        Try
            Dim selectedSerial As Integer
            With Me.gridsepat
                selectedSerial = .CurrentCell.RowIndex
                ' Only patientid, the list filter, is set here; the record list changes on the
                ' next gridview call, for example from the search button.
                patientid = CType(.Rows(selectedSerial).Cells(0).Value, Integer)

                txtsepat.Text = .Rows(selectedSerial).Cells(1).Value.ToString()
           

            End With

            ' Assigning txtsepat.Text reran SearchCustomersOfSearchGroup and showed the panel again, so these lines
            ' must stay after it.
            Me.panpat.Visible = False
            Me.gridsepat.Visible = False
            Me.picExit.Visible = False
        Catch ex As Exception
        End Try


    End Sub
    Private Sub picExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExit.Click
        Me.panpat.Visible = False
    End Sub
 
    ''' <summary>
    ''' Changing a search mode reruns the customer search with the current text.
    ''' </summary>
    Private Sub cmbpn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbpn.SelectedIndexChanged
        SearchCustomers()
    End Sub
    Private Sub cmbrec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbrec.SelectedIndexChanged
        SearchCustomers()
    End Sub
    ''' <summary>
    ''' Reruns the filter-side customer search when either of its modes changes.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        SearchCustomersOfSearchGroup()
    End Sub
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        SearchCustomersOfSearchGroup()
    End Sub
#End Region
End Class
