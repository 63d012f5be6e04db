' Checks whether a newer build is published and whether this machine has an activation record, and
' opens the serial form. Timer2_Tick and the Check for Update menu handler run the same sequence.
' They read the published version text over HTTP, identify the machine with GetCPUId, then query
' its activation row through the shared cmdUP and drUP after StateUP. The result leads to the
' update form, a no-update message, or a registry mark followed by exit. The timer path shows
' nothing when offline and manages its own interval; getIPstring stands apart from this flow.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Diagnostics
Imports Microsoft.Win32

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Background version of the update check, gated so the real work runs only when the interval
    ''' reaches a set value.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Each tick lengthens the next wait by one second, and the check runs only when the
        ' interval equals 150000 exactly. Starting from 1000 that takes 149 ticks, and any start
        ' that is not a whole number of seconds away never matches.
        Timer2.Interval = Timer2.Interval + 1000
        If Timer2.Interval = 150000 Then
            closeall()


            Dim description As Integer
            Dim retVal As Integer
            ' Only retVal is used later, and only a return of exactly 1 counts as connected.
            retVal = InternetGetConnectedStateEx(description, sConnType, 254, 0)

            Dim url As String = "http://www.vendor.example/latestupdate/coversion.txt"
            Dim request As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create(url)

            Dim sretValue As String
            Dim response As System.Net.HttpWebResponse = request.GetResponse()
            Dim s As System.IO.Stream = response.GetResponseStream()

            Dim readstream As New System.IO.StreamReader(s)
            sretValue = readstream.ReadToEnd
            readstream.Dispose()
            Dim CPUId As String
            CPUId = GetCPUId
            Dim isUsermnger As Boolean
            isUsermnger = False
            ' Used only as the Product_Id filter in the activation query.
            Dim Promotion As Integer = 70006
            StateUP()
            ' Basic builds accept any matching row for this processor ID, while other builds also
            ' require Purchase_Status=1 and Status=1.
            If MoSch.MyVersion = MoSch.Version_Type.Basic Then
                sqlUP = "SELECT Product_Id, Status, Purchase_Status, Computer_Id, Ip_address, Exp_Value FROM galderix.CA_Activation where Computer_Id ='" & CPUId & "'and Product_Id= " & Promotion
                cmdUP.CommandText = sqlUP
                drUP = cmdUP.ExecuteReader

                ' Only the first row is read, and isUsermnger becomes True only when its Exp_Value
                ' equals 1. No row leaves it False.
                If drUP.Read() Then
                    If drUP("Exp_Value") = 1 Then
                        isUsermnger = True
                    Else
                        isUsermnger = False
                    End If
                Else
                    isUsermnger = False
                End If
            Else
                sqlUP = "SELECT     Product_Id, Status, Purchase_Status, Computer_Id, Ip_address, Exp_Value FROM galderix.CA_Activation where Computer_Id ='" & CPUId & "'and Product_Id= " & Promotion & " and Purchase_Status=1 and Status=1"
                cmdUP.CommandText = sqlUP
                drUP = cmdUP.ExecuteReader

                If drUP.Read() Then
                    If drUP("Exp_Value") = 1 Then
                        isUsermnger = True
                    Else
                        isUsermnger = False
                    End If
                Else
                    isUsermnger = False
                End If
            End If
            ' When connected, an activated machine gets either the update form or a no-update
            ' message, while a machine without activation gets the expiry path whether or not a
            ' newer version exists.
            If retVal = 1 Then
                ' This compares strings character by character rather than version numbers; for
                ' example "2.0.1" > "1.5.0" because '2' sorts after '1'.
                If Trim(sretValue) > Trim(Application.ProductVersion) Then
                    If isUsermnger Then

                        UpdateReady.MdiParent = Me
                        UpdateReady.Show()
                        ' Leaving here skips the reset below, so the interval stays at 150000,
                        ' becomes 151000 on the next tick and never matches again.
                        Exit Sub
                    Else
                        Try
                            Dim Regclinic As RegistryKey
                            Dim EStr As Integer

                            ' The key is opened writable under LocalMachine. If it is absent,
                            ' OpenSubKey returns Nothing and the next line throws; a refused write
                            ' also throws. Either way the empty Catch skips the message and exit,
                            ' and control reaches the interval reset.
                            Regclinic = Registry.LocalMachine.OpenSubKey("Software\ErrorActC_a", True)

                            EStr = Regclinic.SubKeyCount
                            Regclinic.SetValue("KIND", 1212)

                            MsgBox("Your Version Expird Please Contact Galderix", MsgBoxStyle.Critical, Clinic)
                            Process.Start("http://vendor.example/main/Ticket_Support.asp")
                            ' Application.Exit only asks the message loop to stop, so Exit Sub is
                            ' still needed to leave this handler at once.
                            Application.Exit()
                            Exit Sub
                        Catch ex As Exception

                        End Try


                    End If
                Else
                    If isUsermnger Then
                        MsgBox("There is no update available, you have the latest update.", MsgBoxStyle.Information, Clinic)
                        Exit Sub
                    Else
                        Try
                            Dim Regclinic As RegistryKey
                            Dim EStr As Integer

                            Regclinic = Registry.LocalMachine.OpenSubKey("Software\ErrorActC_a", True)

                            EStr = Regclinic.SubKeyCount
                            Regclinic.SetValue("KIND", 1212)

                            MsgBox("Your Version Expird Please Contact Galderix", MsgBoxStyle.Critical, Clinic)
                            Process.Start("http://vendor.example/main/Ticket_Support.asp")
                            Application.Exit()
                            Exit Sub
                        Catch ex As Exception

                        End Try
                    End If
                End If
            End If
            ' Restarting at 1000 means the next check needs another 149 ticks.
            Timer2.Interval = 1000
        End If
    End Sub

    ''' <summary>
    ''' Same check run on demand. Unlike the timer, it reports when offline, and because each branch
    ''' ends the method it needs no early exits.
    ''' </summary>
    Private Sub CheckForUpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdateToolStripMenuItem.Click
        closeall()


        Dim description As Integer
        Dim retVal As Integer
        retVal = InternetGetConnectedStateEx(description, sConnType, 254, 0)


        Dim url As String = "http://www.vendor.example/latestupdate/coversion.txt"
        Dim request As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create(url)

        Dim sretValue As String
        Dim response As System.Net.HttpWebResponse = request.GetResponse()
        Dim s As System.IO.Stream = response.GetResponseStream()

        Dim readstream As New System.IO.StreamReader(s)
        sretValue = readstream.ReadToEnd
        readstream.Dispose()


        Dim CPUId As String
        CPUId = GetCPUId
        Dim isUsermnger As Boolean
        isUsermnger = False
        Dim Promotion As Integer = 70006
        StateUP()
        If MoSch.MyVersion = MoSch.Version_Type.Basic Then
            sqlUP = "SELECT Product_Id, Status, Purchase_Status, Computer_Id, Ip_address, Exp_Value FROM galderix.CA_Activation where Computer_Id ='" & CPUId & "'and Product_Id= " & Promotion
            cmdUP.CommandText = sqlUP
            drUP = cmdUP.ExecuteReader


            If drUP.Read() Then
                If drUP("Exp_Value") = 1 Then
                    isUsermnger = True
                Else
                    isUsermnger = False
                End If
            Else
                isUsermnger = False
            End If
        Else
            sqlUP = "SELECT     Product_Id, Status, Purchase_Status, Computer_Id, Ip_address, Exp_Value FROM galderix.CA_Activation where Computer_Id ='" & CPUId & "'and Product_Id= " & Promotion & " and Purchase_Status=1 and Status=1"
            cmdUP.CommandText = sqlUP
            drUP = cmdUP.ExecuteReader

            If drUP.Read() Then
                If drUP("Exp_Value") = 1 Then
                    isUsermnger = True
                Else
                    isUsermnger = False
                End If
            Else
                isUsermnger = False
            End If
        End If

        If retVal = 1 Then
            If Trim(sretValue) > Trim(Application.ProductVersion) Then
                If isUsermnger Then

                    UpdateReady.MdiParent = Me
                    UpdateReady.Show()
                Else
                    Try
                        Dim Regclinic As RegistryKey
                        Dim EStr As Integer

                        Regclinic = Registry.LocalMachine.OpenSubKey("Software\ErrorActC_a", True)

                        EStr = Regclinic.SubKeyCount
                        Regclinic.SetValue("KIND", 1212)

                        MsgBox("Your Version Expird Please Contact Galderix", MsgBoxStyle.Critical, Clinic)
                        Process.Start("http://vendor.example/main/Ticket_Support.asp")
                        Application.Exit()
                    Catch ex As Exception

                    End Try
                End If
            Else
                If isUsermnger Then
                    MsgBox("There is no update available, you have the latest update.", MsgBoxStyle.Information, Clinic)
                Else
                    Try
                        Dim Regclinic As RegistryKey
                        Dim EStr As Integer

                        Regclinic = Registry.LocalMachine.OpenSubKey("Software\ErrorActC_a", True)

                        EStr = Regclinic.SubKeyCount
                        Regclinic.SetValue("KIND", 1212)

                        MsgBox("Your Version Expird Please Contact Galderix", MsgBoxStyle.Critical, Clinic)
                        Process.Start("http://vendor.example/main/Ticket_Support.asp")
                        Application.Exit()
                    Catch ex As Exception

                    End Try
                End If
            End If
        Else
            ' Reached after the download and activation lookup have already run.
            MsgBox("You are not connected to internet", MsgBoxStyle.Information, Clinic)
        End If

    End Sub
    ''' <summary>
    ''' Scrapes the public address from a web page through the fixed file C:\MYIP.Txt, which is
    ''' deleted after reading, also when the reading fails. A failed download or a page without
    ''' the marker gives "Unable to get IP.".
    ''' </summary>
    Public Function getIPstring() As String
        Dim wc As New System.Net.WebClient()
        Dim retVal$
        Try
            wc.DownloadFile("http://www.ip-adress.com/", "C:\MYIP.Txt")
        Catch
            Return "Unable to get IP."
        End Try
        Dim fs As New System.IO.FileStream("C:\MYIP.Txt", _
        System.IO.FileMode.Open)
        Dim sReader As New System.IO.StreamReader(fs)
        Try
            Dim sTemp As String
            sTemp = sReader.ReadToEnd()
            Dim Si As Integer = sTemp.IndexOf("<h2>My IP address is:")
            ' 21 is the length of "<h2>My IP address is:", so the slice starts right after it. 15 is
            ' the length of the longest dotted IPv4 form, 255.255.255.255. When the marker is absent,
            ' no address can be read.
            If Si < 0 Then Return "Unable to get IP."
            ' Math.Min keeps the slice inside the text; if only 9 characters follow the marker,
            ' the slice is those 9.
            Dim ExactIP As String = (sTemp.Substring((Si + 21), Math.Min(15, sTemp.Length - (Si + 21))))
            ' Shorter addresses leave markup inside the 15 characters. Everything from the first
            ' "<" on is cut off, and these characters are stripped from the end only.
            Dim tagAt As Integer = ExactIP.IndexOf("<"c)
            If tagAt >= 0 Then ExactIP = ExactIP.Substring(0, tagAt)
            retVal = ExactIP.TrimEnd("<"c, ">"c, "b"c, "r"c, "/"c, "h"c, " "c)
            Return Trim(retVal)
        Finally
            sReader.Close()
            fs.Close()
            System.IO.File.Delete("C:\MYIP.Txt")
        End Try
    End Function
    ''' <summary>
    ''' Identifies the machine for the activation query by the ProcessorId of the first processor
    ''' reported by Win32_Processor.
    ''' </summary>
    Friend Function GetCPUId() As String

        Dim cpuInfo As String = String.Empty
        Dim temp As String = String.Empty

        Dim mc As System.Management.ManagementClass = New System.Management.ManagementClass("Win32_Processor")
        Dim moc As System.Management.ManagementObjectCollection = mc.GetInstances()
        For Each mo As System.Management.ManagementObject In moc
            ' Later processors are ignored once a non-empty ID is held. If the first reports an
            ' empty ID, the next one is tried.
            If cpuInfo = String.Empty Then
                cpuInfo = mo.Properties("ProcessorId").Value.ToString()
            End If
        Next
        ' With no processor instances this stays an empty string, which then goes into the query
        ' unchanged.
        Return cpuInfo
    End Function

    ''' <summary>
    ''' closeall runs first, then MyCDKey opens as a child window inside this form.
    ''' </summary>
    Private Sub MySerialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MySerialToolStripMenuItem.Click
        closeall()
        MyCDKey.MdiParent = Me
        MyCDKey.Show()
    End Sub
End Class
