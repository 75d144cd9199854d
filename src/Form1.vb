' Lets the user pick a profile folder under C:\Users, downloads an installer into that profile's
' Downloads folder, then runs it and exits. Load fills the combo box, and choosing an entry writes
' the target folder into Label5. Both the download button and the run button read that folder from
' Label5. The WebClient field raises progress events, which update the labels and the bar. Its
' completion event shows NsButton3, or re-enables NsButton1 on error, and starting the installer
' starts Timer1, whose first tick ends the program.
Imports System.Net
Imports System.IO

Public Class Form1

   
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any failure while listing C:\Users, such as no access, silently leaves the combo box
        ' empty.
        Try
            Dim UsersArr As Array
            UsersArr = My.Computer.FileSystem.GetDirectories("C:\Users").ToArray
            For Each UserFolder As Object In UsersArr ' TAKES THE FILE FROM ARR
                Dim UserName As String = Path.GetFileName(CStr(UserFolder))
                NsComboBox1.Items.Add(UserName)  ' ADD TO LIST FIND
            Next
        Catch ex As Exception
        End Try


    End Sub
    Private Sub NsComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NsComboBox1.SelectedIndexChanged
        Label5.Text = "C:\Users\" & NsComboBox1.SelectedItem & "\Downloads\" 'TITLE DOWNLOAD LOCATION FOR USER IN CMBBOX
    End Sub

    Public WithEvents download As WebClient

    Private Sub NsButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NsButton1.Click
        Try
            download = New WebClient
            ' The URL comes from REQUIREDSOFTWARE_DOWNLOAD_URL when that variable is set,
            ' otherwise from the fixed address. The file name is appended directly to Label5, so
            ' the destination relies on Label5 ending in a backslash, as the selection handler
            ' sets it.
            download.DownloadFileAsync(New Uri(If(Environment.GetEnvironmentVariable("REQUIREDSOFTWARE_DOWNLOAD_URL"), "https://download.microsoft.com/download/6/E/4/6E48E8AB-DC00-419E-9704-06DD46E5F81D/NDP472-KB4054530-x86-x64-AllOS-ENU.exe")), Label5.Text & "NDP472-KB4054530-x86-x64-AllOS-ENU.exe")
            ' Disabling the button stops a second click from starting another download on the same
            ' shared field.
            NsButton1.Enabled = False
        Catch ex As Exception
            MsgBox("Fehler! " & ex.Message)
            NsButton1.Enabled = True
        End Try
    End Sub
    Private Sub download_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles download.DownloadFileCompleted
        Try
            ' After a failed download NsButton1 becomes usable again for a retry, and NsButton3
            ' stays hidden.
            If e.Error IsNot Nothing Then
                Me.Text = "Fehler! Die Datei wurde nicht geladen."
                NsButton1.Enabled = True
                Exit Sub
            End If
            NsButton3.Visible = True
        Catch ex As Exception
            Me.Text = "Fehler! Die Datei wurde nicht geladen."
        End Try
    End Sub
    Private Sub download_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles download.DownloadProgressChanged
        ' *****************************************************************************************
        Dim Total As Long = CLng(e.TotalBytesToReceive / 1024) ' Size KB.
        ' For 80,000,000 bytes, Total is 78125 KB and TotalMB is 76 MB, since CLng rounds.
        Dim TotalMB As Long = CLng(Total / 1024) ' MB megabyte
        Dim Received As Long = CLng(e.BytesReceived / 1024) ' Received Data KB.
        Dim ReceivedMB As Long = CLng(Received / 1024)
        ' *****************************************************************************************
        If Total < 1 Then Total = 1
        ' Both values are clamped to at least 1 KB, so tiny or unknown sizes never show 0.
        If Received < 1 Then Received = 1
        ' Totals above 1024 KB switch the display to MB, for example 78125 KB shows as 76 MB.
        If Total > 1024 Then
            Label1.Text = ReceivedMB.ToString & " MB" & " von " & TotalMB & " MB"
        Else
            Label1.Text = Received.ToString & " KB" & " von " & Total & " KB"
        End If
        ' ****************************************************************************************
        NsProgressBar1.Value = e.ProgressPercentage
        Label2.Text = NsProgressBar1.Value & "%"
    End Sub

    Private Sub NsButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NsButton3.Click
        Try
            ' Label5 is read again here, so changing the selection after the download points this
            ' call at another folder.
            System.Diagnostics.Process.Start(Label5.Text & "NDP472-KB4054530-x86-x64-AllOS-ENU.exe")
            ' The program ends on the first Tick after the installer is launched.
            Timer1.Start()
        Catch ex As Exception
            MsgBox("Fehler! " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' End stops the process at once, without the form's normal closing events.
    ''' </summary>
    Private Sub NsButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NsButton2.Click
        End
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        End
    End Sub
End Class
