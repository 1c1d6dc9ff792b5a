' Shows the audio records held by a connected device in a grid, and lets the user send, fetch,
' play, stop, clear and retag them. A timer drives the screen. On each tick it renews a
' subscription on the device, reports transfer results, updates the progress bar and elapsed time,
' and rebuilds the grid when the device reports its audio data current and a refresh is pending.
' Device event handlers only set flags (updateScreen, transferOK, transferError), which the next
' tick reads and acts on. While the timer fills the grid, Automatico is True so that
' CellValueChanged does not send those values back to the device.
Imports MELDAREL

Public Class formAudioMessages

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses for the data and transfer events attach to
    ''' whichever instance the constructor assigns.
    ''' </summary>
    Private WithEvents neo As MELDAREL.Device.NEO240EN

    Private Iniciado As Boolean
    ''' <summary>
    ''' Set only for the duration of a timer tick.
    ''' </summary>
    Private Automatico As Boolean 'variable para controlar cuando changed es automático

    ''' <summary>
    ''' True means the grid must be rebuilt at the next tick where the device data is current. It is
    ''' set by the constructor, by the data event, and by ticks where the data is not yet current.
    ''' </summary>
    Private updateScreen As Boolean
    ''' <summary>
    ''' Holds only the file name part, used in the status message; the name and description fields
    ''' hold what is sent to the device.
    ''' </summary>
    Private sendingFile As String
    Private sendingFileName As String
    Private sendingFileDesc As String

    ''' <summary>
    ''' Set by the device event handlers and cleared by the tick that shows the matching message.
    ''' </summary>
    Private transferOK As Boolean
    Private transferError As Boolean

    ''' <summary>
    ''' Time after which the timer may blank the status label; it is always 5 seconds after the last
    ''' message.
    ''' </summary>
    Private clearTextTime As DateTime

    Private parentLoc As Point

    ''' <summary>
    ''' Iniciado is set after InitializeComponent, so cell changes raised while the designer builds
    ''' the grid are ignored.
    ''' </summary>
    Public Sub New(ByVal neo As MELDAREL.Device.NEO240EN, ByVal loc As Point)
        InitializeComponent()
        Me.neo = neo
        parentLoc = loc
        updateScreen = True
        Iniciado = True
    End Sub
    '******************************************
    '*       Form Events
    '******************************************
    Private Sub formLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Offsets the form from the caller's location, e.g. a parent at (100,100) places this form
        ' at (120,140).
        Me.Location = Point.Add(Me.parentLoc, New Size(20, 40))
        Me.BringToFront()
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

    Private Sub form_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Allows a drop only when exactly one file is dragged; FileDrop data is an array of paths, or
    ''' Nothing when the drag carries no files.
    ''' </summary>
    Private Sub textFirmName_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles textFilePath.DragEnter
        Dim sFiles As String()
        sFiles = e.Data.GetData(DataFormats.FileDrop)

        If sFiles Is Nothing Then
            e.Effect = DragDropEffects.None
        Else
            If (sFiles.Length <> 1) Then
                e.Effect = DragDropEffects.None
            Else
                e.Effect = DragDropEffects.Copy
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only fills the path box; unlike the file dialog, it neither checks the extension nor changes
    ''' btnSendFile.Enabled.
    ''' </summary>
    Private Sub textFirmName_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles textFilePath.DragDrop
        Dim sFiles As String()
        Dim sTmp As String

        sFiles = e.Data.GetData(DataFormats.FileDrop)

        If sFiles Is Nothing Then Exit Sub

        If (sFiles.Length <> 1) Then Exit Sub

        sTmp = sFiles(0)
        textFilePath.Text = sTmp
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Any runtime error jumps to Saliendo, so the reentry flag and Automatico are reset even
        ' when a step fails.
        On Error GoTo Saliendo
        ' Static, so the value survives between ticks; a tick that starts while another is still
        ' running returns at once.
        Static Mutex As Boolean = False
        Dim s As String
        Dim i As Byte

        ' Both disconnected branches exit before Mutex is set, so they need no reset.
        If neo Is Nothing Then

            btnAbort.Visible = False
            labelElapsedTime.Visible = False
            ToolStripProgressBar1.Visible = False
            ToolStripStatusLabel1.Text = "Not connected"
            Exit Sub
        End If
        If Not neo.Connected Then

            btnAbort.Visible = False
            labelElapsedTime.Visible = False
            ToolStripProgressBar1.Visible = False
            ToolStripStatusLabel1.Text = "Not connected"
            Exit Sub
        End If
        If Mutex Then Exit Sub
        Mutex = True

        ' Raised before any grid change so that Rows.Add and Rows.Clear do not trigger device
        ' writes in the CellValueChanged handler.
        Automatico = True
        neo.AudioRecordsActivateSubscription(60)
        ' If both flags are set, "Transfer ok" is shown and the error message waits for the next
        ' tick.
        If transferOK Then
            MuestraMensajeInfo("Transfer ok")
            transferOK = False
        ElseIf transferError Then
            MuestraMensajeInfo("Transfer error")
            transferError = False
        End If

        ' The label is blanked only after its 5 seconds have passed and no transfer is running.
        If (DateTime.Now.CompareTo(clearTextTime) > 0) Then
            If (Not neo.FileTransferStatus.recieving) And (Not neo.FileTransferStatus.sending) Then
                ToolStripStatusLabel1.Text = ""
            End If
        End If

        If (neo.FileTransferStatus.recieving) Or (neo.FileTransferStatus.sending) Then
            btnAbort.Visible = True
            labelElapsedTime.Visible = True
            ToolStripProgressBar1.Visible = True
            ' The progress value is assigned directly; a value outside the bar's range raises an
            ' error, which jumps to Saliendo.
            ToolStripProgressBar1.Value = neo.FileTransferStatus.progress
            labelElapsedTime.Text = "Elapsed Time: "
            ' Uses only the Minutes and Seconds components, e.g. 1 min 5 s gives "Elapsed Time:
            ' 01:05", and any hours part is not shown.
            labelElapsedTime.Text = labelElapsedTime.Text & neo.FileTransferStatus.elapsedTime.Minutes.ToString("D2")
            labelElapsedTime.Text = labelElapsedTime.Text & ":"
            labelElapsedTime.Text = labelElapsedTime.Text & neo.FileTransferStatus.elapsedTime.Seconds.ToString("D2")
        Else
            btnAbort.Visible = False
            labelElapsedTime.Visible = False
            ToolStripProgressBar1.Visible = False
            ToolStripProgressBar1.Value = 0
            labelElapsedTime.Text = String.Empty
        End If

        ' Keeps the refresh pending while the data is not current, so the rebuild happens on the
        ' first tick after it becomes current.
        If Not neo.OnDate(Device.NEO240EN.NEO_DATA_VERSIONS.audioRecords) Then
            Me.updateScreen = True
        Else
            If (Me.updateScreen) Then
                ' Remembers the id of the selected row so the selection can be restored after
                ' Rows.Clear.
                s = ""
                If (Not Me.dgMessages.SelectedRows Is Nothing) Then
                    If (Me.dgMessages.SelectedRows.Count > 0) Then
                        s = Me.dgMessages.SelectedRows(0).Cells(0).Value
                    End If
                End If
                Me.dgMessages.Rows.Clear()

                Dim item As Object()
                If Not Me.neo.NeoConfig.audioRecords Is Nothing Then
                    If Me.neo.NeoConfig.audioRecords.Length > 0 Then
                        For i = 0 To Me.neo.NeoConfig.audioRecords.Length - 1
                            ' Column order is id, size, name, desc, duration, fileError; the
                            ' handlers read cells 0, 2 and 3. The duration shows seconds padded to
                            ' two digits, e.g. min 2 and sec 7 give "2:07".
                            item = New Object() {Me.neo.NeoConfig.audioRecords(i).id _
                                        , Me.neo.NeoConfig.audioRecords(i).size _
                                        , Me.neo.NeoConfig.audioRecords(i).name _
                                        , Me.neo.NeoConfig.audioRecords(i).desc _
                                        , Me.neo.NeoConfig.audioRecords(i).min.ToString + ":" + Me.neo.NeoConfig.audioRecords(i).sec.ToString("D2") _
                                        , Me.neo.NeoConfig.audioRecords(i).fileError.ToString _
                                        }
                            Me.dgMessages.Rows.Add(item)
                        Next
                    End If
                End If

                ' Selects the first row whose id equals the remembered one; when none matches, no
                ' selection is restored.
                If Me.dgMessages.RowCount > 0 Then
                    For i = 0 To Me.dgMessages.RowCount - 1
                        If (Me.dgMessages.Rows(i).Cells(0).Value = s) Then
                            Me.dgMessages.Rows(i).Cells(0).Selected = True
                            Exit For
                        End If
                    Next
                End If

                MuestraMensajeInfo("Data updated")

                ' Cleared after the rebuild, so each pending refresh rebuilds the grid once.
                Me.updateScreen = False
            End If
        End If

' Reached both at the end of a normal tick and after an error.
Saliendo:
        Mutex = False
        Automatico = False
    End Sub

    '******************************************
    '*      NEO Events:
    '******************************************
    Private Sub EventDataOnDate() Handles neo.data_On_Date
        ' Does no screen work itself; the next timer tick performs the rebuild.
        Me.updateScreen = True
    End Sub

    ''' <summary>
    ''' Does nothing if the path does not exist. The outcome arrives later through the transfer
    ''' events, and the timer reports it.
    ''' </summary>
    Private Sub btnSendFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendFile.Click
        If neo Is Nothing Then Exit Sub
        If System.IO.File.Exists(Me.textFilePath.Text) Then
            Me.sendingFile = System.IO.Path.GetFileName(Me.textFilePath.Text)
            Me.sendingFileName = txtName.Text
            Me.sendingFileDesc = txtDesc.Text
            Me.neo.foSendAudioFile(Me.textFilePath.Text, Me.sendingFileName, Me.sendingFileDesc)
            Me.MuestraMensajeInfo("Sending file " + Me.sendingFile)
        End If
    End Sub

    ''' <summary>
    ''' Nothing is ignored. Every message restarts the 5 second window before the timer may clear
    ''' the label.
    ''' </summary>
    Private Sub MuestraMensajeInfo(ByVal msg As String)
        If msg Is Nothing Then Exit Sub

        Me.ToolStripStatusLabel1.Text = msg
        clearTextTime = DateTime.Now.AddSeconds(5)
    End Sub

    ''' <summary>
    ''' Like the error handler below, it only sets a flag so the message is shown from the timer
    ''' tick.
    ''' </summary>
    Private Sub EventTransferOk() Handles neo.udp_file_transfer_ok
        Me.transferOK = True
    End Sub

    Private Sub EventTransferError() Handles neo.udp_file_transfer_error
        Me.transferError = True
    End Sub

    ''' <summary>
    ''' Shared by clicks on the path box and on the search button; the path changes only when the
    ''' dialog returns OK.
    ''' </summary>
    Private Sub textFilePath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles textFilePath.Click, btnSearchFile.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.textFilePath.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' Runs before the dialog closes and enables sending only for an existing .wav or .mp3 file,
    ''' compared in lower case, so "A.MP3" passes. It never cancels the dialog.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        Dim canSend As Boolean

        canSend = True
        If Not System.IO.File.Exists(OpenFileDialog1.FileName) Then
            canSend = False
        End If
        If ((System.IO.Path.GetExtension(OpenFileDialog1.FileName).ToLower <> ".wav") And (System.IO.Path.GetExtension(OpenFileDialog1.FileName).ToLower <> ".mp3")) Then
            canSend = False
        End If

        btnSendFile.Enabled = canSend
    End Sub

    Private Sub btnAbort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbort.Click
        If neo Is Nothing Then Exit Sub
        neo.foUdpFileAbortTransfers()
    End Sub

    ''' <summary>
    ''' Like the other record actions, it needs a connected device and a selected row, and it passes
    ''' cell 0 of the first selected row, the id column.
    ''' </summary>
    Private Sub menuItemClearInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemClearInfo.Click
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub

        If Me.dgMessages.SelectedRows Is Nothing Then Exit Sub
        If Me.dgMessages.SelectedRows.Count <= 0 Then Exit Sub

        neo.foClearAudioRecordInfo(Me.dgMessages.SelectedRows(0).Cells(0).Value)
    End Sub

    Private Sub menuItemSetAsEMG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemSetAsEMG.Click
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub

        If Me.dgMessages.SelectedRows Is Nothing Then Exit Sub
        If Me.dgMessages.SelectedRows.Count <= 0 Then Exit Sub

        neo.foSetAudioRecordFileAsEMG(Me.dgMessages.SelectedRows(0).Cells(0).Value)
    End Sub

    Private Sub menuItemSetAsALM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemSetAsALM.Click
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub

        If Me.dgMessages.SelectedRows Is Nothing Then Exit Sub
        If Me.dgMessages.SelectedRows.Count <= 0 Then Exit Sub

        neo.foSetAudioRecordFileAsALM(Me.dgMessages.SelectedRows(0).Cells(0).Value)
    End Sub

    Private Sub menuItemReadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemReadFile.Click
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub

        If Me.dgMessages.SelectedRows Is Nothing Then Exit Sub
        If Me.dgMessages.SelectedRows.Count <= 0 Then Exit Sub

        Dim openFolder As New System.Windows.Forms.FolderBrowserDialog

        ' The folder dialog starts at the device's working path, and the file is fetched only if
        ' the user confirms a folder.
        openFolder.SelectedPath = neo.NEOLDAWorkingPath
        If openFolder.ShowDialog() = Windows.Forms.DialogResult.OK Then
            neo.foGetAudioFile(Me.dgMessages.SelectedRows(0).Cells(0).Value, openFolder.SelectedPath, "")
        End If

    End Sub

    Private Sub menuItemPlayFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemPlayFile.Click
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub

        If Me.dgMessages.SelectedRows Is Nothing Then Exit Sub
        If Me.dgMessages.SelectedRows.Count <= 0 Then Exit Sub

        neo.foSetAudioRecordPlay(Me.dgMessages.SelectedRows(0).Cells(0).Value)
    End Sub

    Private Sub menuItemClearFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemClearFile.Click
        Dim serial As String

        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub

        If Me.dgMessages.SelectedRows Is Nothing Then Exit Sub
        If Me.dgMessages.SelectedRows.Count <= 0 Then Exit Sub

        serial = Me.dgMessages.SelectedRows(0).Cells(0).Value
        ' Rows with id "EM" or "AL" are refused locally with a message box; any other id is passed
        ' to the device.
        If (serial = "EM") Or (serial = "AL") Then
            MessageBox.Show("It is not possible to clear " + serial + " message", "Forbidden", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            neo.foClearAudioRecordFile(serial)
        End If

    End Sub

    ''' <summary>
    ''' Sends the id, name and description of the first selected row, which need not be the row of
    ''' the edited cell. It is skipped before construction ends and while the timer is filling the
    ''' grid.
    ''' </summary>
    Private Sub datagridAudioMessages_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgMessages.CellValueChanged
        Dim serial As String
        Dim name As String
        Dim desc As String

        If Not Iniciado Then Exit Sub
        If Automatico Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub

        If Not neo.Connected Then Exit Sub
        If Me.dgMessages.SelectedRows Is Nothing Then Exit Sub
        If Me.dgMessages.SelectedRows.Count <= 0 Then Exit Sub

        serial = Me.dgMessages.SelectedRows(0).Cells(0).Value
        name = Me.dgMessages.SelectedRows(0).Cells(2).Value
        desc = Me.dgMessages.SelectedRows(0).Cells(3).Value

        neo.foSetAudioRecordInfo(serial, name, desc)
    End Sub

    ''' <summary>
    ''' Unlike the other record actions, it checks only for Nothing, not for a connection or a
    ''' selected row.
    ''' </summary>
    Private Sub menuItemStop_Click(sender As Object, e As EventArgs) Handles menuItemStop.Click
        If neo Is Nothing Then Exit Sub
        neo.foSetAudioRecordStop()
    End Sub
End Class
