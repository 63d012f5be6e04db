' Lets the user choose day-first or month-first dates and answer a yes/no setting, saving both to
' the Settings table. On load, the form reads row 5 back to check the matching radio button and
' set DateFormate. On save, it sets dateforma, rewrites the date and database-location text and
' tooltips on Main's status bar, then updates rows 4 and 5. Both handlers call State() before
' using the shared command object cmd.
Imports System.Data.SqlClient
Public Class frmOption

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Any exception ends the method with an error message, and status bar changes or an update
        ' already run are kept.
        Try
            ' RBMonth gives 0 and RBDay gives 1; if neither is checked, dateforma keeps its
            ' earlier value and its old branch below still runs.
            If RBMonth.Checked = True Then
                dateforma = 0

            ElseIf RBDay.Checked = True Then
                dateforma = 1
            End If

            If dateforma = 1 Then
                ' Five M's print the full month name, and "hh ... tt" gives a 12-hour clock with
                ' AM/PM.
                Main.ToolStripStatusLabel2.Text = Now.ToString("dd MMMMM-yyyy  hh:mm  tt")
                ' Only an exact match with the bundled .mdb path under the application base
                ' directory is labelled Local; any other appPath is labelled Server.
                If appPath <> System.AppDomain.CurrentDomain.BaseDirectory + "Database/PelnoTro08.mdb" Then

                    Main.StatusStrip.Items("DatabaseLocation").Text = "Date:" + Main.ToolStripStatusLabel2.Text + Space(10) + "DataBase Location:Server"
                    Main.StatusStrip.Items("DatabaseLocation").ToolTipText = "DataBase Path Is:" & appPath
                    Main.ToolTip.SetToolTip(Main.StatusStrip, "DataBase Path Is:" & appPath)
                    ' Saving sets the "dd MMM, yyyy" style, while loading sets "dd/MM/yyyy", so
                    ' DateFormate depends on which handler ran last.
                    DateFormate = "dd MMM, yyyy"
                Else
                    Main.StatusStrip.Items("DatabaseLocation").Text = "Date:" + Main.ToolStripStatusLabel2.Text + Space(10) + "DataBase Location:Local"
                    Main.StatusStrip.Items("DatabaseLocation").ToolTipText = "DataBase Path Is:" & appPath
                    Main.ToolTip.SetToolTip(Main.StatusStrip, "DataBase Path Is:" & appPath)
                    DateFormate = "dd MMM, yyyy"

                End If

            ElseIf dateforma = 0 Then
                Main.ToolStripStatusLabel2.Text = Now.ToString("MMMMM dd-yyyy  hh:mm  tt")
                If appPath <> System.AppDomain.CurrentDomain.BaseDirectory + "Database/PelnoTro08.mdb" Then
                    Main.StatusStrip.Items("DatabaseLocation").Text = "Date:" + Main.ToolStripStatusLabel2.Text + Space(10) + "DataBase Location:Server"
                    Main.StatusStrip.Items("DatabaseLocation").ToolTipText = "DataBase Path Is:" & appPath
                    Main.ToolTip.SetToolTip(Main.StatusStrip, "DataBase Path Is:" & appPath)
                    DateFormate = "MMM dd, yyyy"
                Else
                    Main.StatusStrip.Items("DatabaseLocation").Text = "Date:" + Main.ToolStripStatusLabel2.Text + Space(10) + "DataBase Location:Local"
                    Main.StatusStrip.Items("DatabaseLocation").ToolTipText = "DataBase Path Is:" & appPath
                    Main.ToolTip.SetToolTip(Main.StatusStrip, "DataBase Path Is:" & appPath)
                    DateFormate = "MMM dd, yyyy"
                End If
            End If

            State()
            ' Yes and No write the same row (4): 1 lets the user re-select the database, 0 does not.
            If rbyes.Checked = True Then
                Sql = "update settings set setting_value=1 where settingId=4"
            Else
                Sql = "update settings set setting_value=0 where settingid=4"
            End If
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            ' Row 5 holds the date order: 1 for day-first, 0 for month-first, the value
            ' frmOption_Load reads back.
            If RBDay.Checked = True Then
                Sql = "update settings set setting_value=1 where settingId=5"
            Else
                Sql = "update settings set setting_value=0 where settingid=5"
            End If
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            MsgBox(msgSuccess, vbInformation, Clinic)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, Clinic)
        End Try

    End Sub

    Private Sub frmOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With Manual, the form is placed at its Location property, not centred by Windows.
        Me.StartPosition = FormStartPosition.Manual
        Dim x As Integer
        Call FormValidate(Me)
        cmdSave.BackColor = colors.cmd_save
        State()

        ' x starts at 0, so a missing row selects month-first. With several rows, the last value
        ' read wins. Any value other than 0 or 1 checks neither button and leaves DateFormate
        ' unchanged.
        cmd.CommandText = "Select * from Settings where settingId = 5"

        ' This handler has no Try, so a failing query or conversion throws out of Load.
        Dr = cmd.ExecuteReader()
        While Dr.Read
            x = Dr.Item("setting_value")
        End While
        Dr.Close()

        Select Case x
            Case 1
                RBDay.Checked = True
                DateFormate = "dd/MM/yyyy"
            Case 0
                RBMonth.Checked = True
                DateFormate = "MM/dd/yyyy"

        End Select

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Cancelling the dialog leaves Main's colour as it was, and any exception is swallowed
            ' without a message.
            If dlgColor.ShowDialog = Windows.Forms.DialogResult.OK Then
                Main.BackColor = dlgColor.Color
            Else
                Exit Sub
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
