Imports System.Net
Imports System.IO
Imports System.ComponentModel

Public Class DownloadUPdate
#Region " Variables "

    Private whereToSave As String
    Private uppath As String = UpdateFilePath
#End Region

#Region " Procedures "


    Public Sub DownloadComplete(ByVal cancelled As Boolean)
        btnCancel.Enabled = False


        If (cancelled) Then
            Label4.Text = "Cancelled"
            MessageBox.Show("Download aborted", "Aborted", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else

            Process.Start(System.AppDomain.CurrentDomain.BaseDirectory & "UpdateFile.exe")
            Application.Exit()
        End If


        ProgressBar1.Value = 0
    End Sub

    Public Sub ChangeTexts(ByVal length As Long, ByVal position As Integer, ByVal percent As Integer, ByVal speed As Double)
        Label3.Text = "File Size: " & Math.Round(length / 1024, 2) & " KB"
        Label4.Text = "Downloaded " & Math.Round(position / 1024, 2) & " KB of " & Math.Round(length / 1024, 2) & "KB (" & ProgressBar1.Value & "%)"

        If speed = -1 Then
            Me.Label2.Text = "Speed: calculating..."
        Else
            Me.Label2.Text = "Speed: " & Math.Round(speed / 1024, 2) & " KB/s"
        End If

        ProgressBar1.Value = percent
    End Sub

    Public Delegate Sub DownloadCompleteSafe(ByVal cancelled As Boolean)
    Public Delegate Sub ChangeTextsSafe(ByVal length As Long, ByVal position As Integer, ByVal percent As Integer, ByVal speed As Double)
#End Region

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Dim req As HttpWebRequest
        Dim resp As HttpWebResponse
        Try
            req = HttpWebRequest.Create(uppath)
            resp = req.GetResponse()

        Catch ex As Exception
            MessageBox.Show("An error occurred while downloading file. Possibe causes:" & vbNewLine & "1) File doesn't exist" & vbNewLine & "2) Remote server error", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim errorCallback As New DownloadCompleteSafe(AddressOf DownloadComplete)
            Me.Invoke(errorCallback, True)
            Return
        End Try

        Dim total As Long = resp.ContentLength


        'Update status changes
        Dim textsCallback = New ChangeTextsSafe(AddressOf ChangeTexts)
        Me.Invoke(textsCallback, total, 0, 0, 0)

        If (File.Exists(whereToSave)) Then
            File.Delete(whereToSave)
        End If
        Dim f As New FileStream(whereToSave, FileMode.Create)

        Dim curSize As Integer = 0
        Dim speed As Double = -1
        Dim sw As New Stopwatch
        Dim swCounter As Integer = 0

        While True

            If (BackgroundWorker1.CancellationPending) Then
                Exit While
            End If

            sw.Start()

            Dim buffer(4095) As Byte
            Dim currentRead As Integer

            currentRead = resp.GetResponseStream.Read(buffer, 0, 4096)
            curSize += currentRead

            Dim percent As Int16 = curSize * 100 / total
            Try
                Me.Invoke(textsCallback, total, curSize, percent, speed)
            Catch : End Try

            If (currentRead = 0) Then
                Exit While
            End If

            f.Write(buffer, 0, currentRead)

            sw.Stop()

            swCounter += 1

            If (swCounter >= 5) Then
                speed = 20 * 1024 / (sw.ElapsedMilliseconds / 1000)
                sw.Reset()
                swCounter = 0
            End If

        End While
        resp.GetResponseStream.Close()
        f.Close()

        If (BackgroundWorker1.CancellationPending) Then
            File.Delete(whereToSave)
            Dim cancelCallback As New DownloadCompleteSafe(AddressOf DownloadComplete)
            Me.Invoke(cancelCallback, True)
        Else
            Dim successCallback As New DownloadCompleteSafe(AddressOf DownloadComplete)
            Me.Invoke(successCallback, False)
        End If


    End Sub

    

    Private Sub DownloadUPdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Label4.Text = ""
        whereToSave = "C:\Program Files\PelnoTro.exe"
        btnCancel.Enabled = True
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub DownloadUPdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        BackgroundWorker1.CancelAsync()
    End Sub

End Class
