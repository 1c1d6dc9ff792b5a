' A Windows Forms dialog that runs firmware and file transfers through a NEO240EN device object
' handed in by the caller. Each button takes a path from the text box, a file dialog or a
' drag-and-drop, checks it, and passes it to the device's firmware-update or UDP file methods for
' the PIC and ETX SD cards. Timer1 polls the device's transfer status to show progress, elapsed
' time and the remote file name. It also clears any ShowMessage text once it is more than three
' seconds old.
Imports System
Imports MELDAREL.Device
Imports System.IO

Public Class formFirmwareUpdate
    Inherits System.Windows.Forms.Form
    Private WithEvents neo As NEO240EN
    ''' <summary>
    ''' Set to True only at the end of the constructor; btnSendFirmware_Click does nothing while it
    ''' is False.
    ''' </summary>
    Private Iniciado As Boolean
    Private Automatico As Boolean
    ''' <summary>
    ''' Time stamp written by ShowMessage and read by Timer1_Tick to decide when to clear labelInfo.
    ''' </summary>
    Private lastMessage As Date
    ''' <summary>
    ''' Screen point from the caller; formLoad offsets this form from it.
    ''' </summary>
    Private parentLoc As Point

    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        parentLoc = loc
        Iniciado = True
    End Sub

    Private Sub formLoad(sender As Object, e As EventArgs) Handles Me.Load
        ' For example, a caller at (100, 50) places this form at (320, 150).
        Me.Location = Point.Add(parentLoc, New Size(220, 100))
        Me.BringToFront()
    End Sub

    Private Sub btnSendFirmware_Click(sender As System.Object, e As System.EventArgs) Handles btnSendFirmware.Click
        If Not Iniciado Then Exit Sub
        If neo Is Nothing Then Exit Sub

        If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' The returned object is indexed by "state", and any value other than 1 is reported as a
        ' failure. True passes the full local path chosen in the dialog.
        If neo.foSetNEOFirmwareUpdate(OpenFileDialog1.FileName, True)("state") <> 1 Then
            ShowMessage("ERROR: can't send firmware to NEO")
        End If
    End Sub

    Private Sub btnFwUpdateDontSend_Click(sender As System.Object, e As System.EventArgs) Handles btnFwUpdateDontSend.Click
        ' The 255 limit is checked on the whole text, before Path.GetFileName strips it below. A
        ' long path is therefore rejected even when its file name is short.
        If textFirmName.Text.Length > 255 Then
            ShowMessage("ERROR: file name too long")
            Exit Sub
        End If

        If neo Is Nothing Then Exit Sub
        ' Unlike btnSendFirmware_Click, only the bare file name is sent, with False as the flag.
        If neo.foSetNEOFirmwareUpdate(Path.GetFileName(textFirmName.Text), False)("state") <> 1 Then
            ShowMessage("ERROR: can't send firmware to NEO")
        End If
    End Sub

    Private Sub btnAbort_Click(sender As Object, e As System.EventArgs) Handles btnAbort.Click
        If neo Is Nothing Then Exit Sub
        neo.foUdpFileAbortTransfers()
    End Sub

    Private Sub btnBrowseFile_Click(sender As Object, e As EventArgs) Handles btnBrowseFile.Click
        If (OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            textFirmName.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub btnSendFilePIC_Click(sender As Object, e As System.EventArgs) Handles btnSendFilePIC.Click
        ' A VB Static local survives between calls. While the device call below is running, it
        ' makes any re-entrant click on this button return at once.
        Static Dim tx As Boolean = False

        If tx Then Exit Sub
        tx = True

        Dim path As String = textFirmName.Text

        ' IO.File.Exists returns False for an empty or invalid path, so an empty text box gets the
        ' "doesn't exist" message.
        If IsNothing(path) Or Not IO.File.Exists(path) Then
            ShowMessage("ERROR: file doesn't exist")

        Else
            ' Clears any earlier error before the transfer starts.
            ShowMessage("")
            If neo IsNot Nothing Then neo.foUdpFileWriteToPICSD(path)
        End If
        tx = False

    End Sub
    Private Sub btnReadFilePIC_Click(sender As Object, e As System.EventArgs) Handles btnReadFilePIC.Click
        Static Dim tx As Boolean = False

        If tx Then Exit Sub
        tx = True


        Dim filePath As String = textFirmName.Text

        ' Only the file name reaches the device; the directory part of the text box is dropped.
        Dim fn As String = Path.GetFileName(filePath)

        ' Names shorter than four characters are refused. For example, "a.b" (3) is rejected,
        ' while "a.bin" (5) is accepted.
        If fn.Length < 4 Then
            ShowMessage("ERROR: file name too short")
        ElseIf fn.Length > 255 Then
            ShowMessage("ERROR: file name too long")
        Else
            ShowMessage("")
            If neo IsNot Nothing Then neo.foUdpFileReadFromPICSD(fn, "", "")
        End If
        tx = False
    End Sub

    Private Sub btnSendAcsiFirmware_Click(sender As Object, e As EventArgs)
        Static Dim tx As Boolean = False

        If tx Then Exit Sub
        tx = True

        ' Same file-existence check as the PIC send, but the path goes to foSendAcsiFirmware.
        Dim path As String = textFirmName.Text

        If IsNothing(path) Or Not IO.File.Exists(path) Then
            ShowMessage("ERROR: file doesn't exist")
        Else
            ShowMessage("")
            neo.foSendAcsiFirmware(path, Nothing)
        End If
        tx = False

    End Sub

    ''' <summary>
    ''' Mirrors btnSendFilePIC_Click but writes to the ETX SD card.
    ''' </summary>
    Private Sub btnSendFileETX_Click(sender As Object, e As EventArgs) Handles btnSendFileETX.Click
        Static Dim tx As Boolean = False

        If tx Then Exit Sub
        tx = True

        Dim path As String = textFirmName.Text

        If IsNothing(path) Or Not IO.File.Exists(path) Then
            ShowMessage("ERROR: file doesn't exist")
        Else
            ShowMessage("")
            If neo IsNot Nothing Then neo.foUdpFileWriteToETXSD(path)
        End If
        tx = False
    End Sub

    ''' <summary>
    ''' Mirrors btnReadFilePIC_Click, reading from the ETX SD card with the same name-length rules.
    ''' </summary>
    Private Sub btnReadFileETX_Click(sender As Object, e As EventArgs) Handles btnReadFileETX.Click
        Static Dim tx As Boolean = False

        If tx Then Exit Sub
        tx = True

        Dim filePath As String = textFirmName.Text

        Dim fn As String = Path.GetFileName(filePath)

        If fn.Length < 4 Then
            ShowMessage("ERROR: file name too short")
        ElseIf fn.Length > 255 Then
            ShowMessage("ERROR: file name too long")
        Else
            ShowMessage("")
            If neo IsNot Nothing Then neo.foUdpFileReadFromETXSD(fn, "", "")
        End If
        tx = False
    End Sub

    ''' <summary>
    ''' Deletes the named file from the ETX SD card after the same 4 to 255 character name check.
    ''' </summary>
    Private Sub btnDeleteETX_Click(sender As Object, e As EventArgs) Handles btnDeleteETX.Click
        Static Dim tx As Boolean = False

        If tx Then Exit Sub
        tx = True

        Dim filePath As String = textFirmName.Text

        Dim fn As String = Path.GetFileName(filePath)

        If fn.Length < 4 Then
            ShowMessage("ERROR: file name too short")
        ElseIf fn.Length > 255 Then
            ShowMessage("ERROR: file name too long")
        Else
            ShowMessage("")
            If neo IsNot Nothing Then neo.foUdpFileDeleteFromETXSD(fn)
        End If
        tx = False
    End Sub

    ''' <summary>
    ''' PIC counterpart of btnDeleteETX_Click.
    ''' </summary>
    Private Sub btnDeletePIC_Click(sender As Object, e As EventArgs) Handles btnDeletePIC.Click
        Static Dim tx As Boolean = False

        If tx Then Exit Sub
        tx = True

        Dim filePath As String = textFirmName.Text

        Dim fn As String = Path.GetFileName(filePath)

        If fn.Length < 4 Then
            ShowMessage("ERROR: file name too short")
        ElseIf fn.Length > 255 Then
            ShowMessage("ERROR: file name too long")
        Else
            ShowMessage("")
            If neo IsNot Nothing Then neo.foUdpFileDeleteFromPICSD(fn)
        End If
        tx = False
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

    Private Sub form_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form just like btnBack.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub ShowMessage(ByVal texto As String)
        labelInfo.Text = texto
        lastMessage = Date.Now()
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Runs before the device checks, so old messages are still cleared while the device is
        ' missing or disconnected.
        If (Date.Now - lastMessage).TotalSeconds > 3 Then labelInfo.Text = ""

        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub

        ' The front-panel group is usable only while the device reports itself as master.
        GroupBoxFrontal.Enabled = neo.NeoConfig.deviceInfo.master

        ' The panel stays hidden unless a transfer is running in either direction.
        Me.panelTransferStatus.Visible = neo.FileTransferStatus.recieving Or neo.FileTransferStatus.sending

        If (neo.FileTransferStatus.recieving Or neo.FileTransferStatus.sending) Then
            ' The device's progress value goes straight into the bar, so it must fall inside the
            ' bar's Minimum to Maximum range.
            ProgressBar1.Value = neo.FileTransferStatus.progress
            If neo.FileTransferStatus.sending Then LabelTime.Text = "TX Elapsed Time: "
            ' If both flags are set, this assignment runs second, so the RX prefix is the one
            ' shown.
            If neo.FileTransferStatus.recieving Then LabelTime.Text = "RX Elapsed Time: "

            With LabelTime
                ' Only the Minutes and Seconds parts are shown. An elapsed time of 1:05:07
                ' therefore displays as "05:07".
                .Text &= neo.FileTransferStatus.elapsedTime.Minutes.ToString("D2")
                .Text &= ":"
                .Text &= neo.FileTransferStatus.elapsedTime.Seconds.ToString("D2")
            End With

            LabelFileName.Text = neo.FileTransferStatus.remoteFileName

        End If

    End Sub

    Private Sub textFirmName_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles textFirmName.DragEnter
        ' GetData returns Nothing when the drag carries no files, for example dragged text.
        Dim s() As String = e.Data.GetData(DataFormats.FileDrop)

        If s Is Nothing Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If

        ' Exactly one file is accepted; dragging several shows the "no drop" cursor.
        If s.Length <> 1 Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If

        ' Copy lets the DragDrop event fire for this control.
        e.Effect = DragDropEffects.Copy

    End Sub

    Private Sub textFirmName_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles textFirmName.DragDrop
        Dim s() As String = e.Data.GetData(DataFormats.FileDrop)

        If s Is Nothing Then
            Exit Sub
        End If

        If s.Length <> 1 Then
            Exit Sub
        End If

        ' Only the path is stored; it is checked later by whichever button uses it.
        textFirmName.Text = s(0)
    End Sub

    ''' <summary>
    ''' Dropping a single file here sends it as NEO firmware at once, without opening
    ''' OpenFileDialog1.
    ''' </summary>
    Private Sub btnSendFirmware_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles btnSendFirmware.DragDrop
        Dim s() As String = e.Data.GetData(DataFormats.FileDrop)

        If s Is Nothing Then
            Exit Sub
        End If

        If s.Length <> 1 Then
            Exit Sub
        End If

        If neo Is Nothing Then Exit Sub
        If neo.foSetNEOFirmwareUpdate(s(0), True)("state") <> 1 Then
            ShowMessage("ERROR: can't send firmware to NEO")
        End If
    End Sub

    ''' <summary>
    ''' Same single-file rule as textFirmName_DragEnter, applied to the send button.
    ''' </summary>
    Private Sub btnSendFirmware_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles btnSendFirmware.DragEnter
        Dim s() As String = e.Data.GetData(DataFormats.FileDrop)

        If s Is Nothing Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If

        If s.Length <> 1 Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If

        e.Effect = DragDropEffects.Copy
    End Sub
End Class
