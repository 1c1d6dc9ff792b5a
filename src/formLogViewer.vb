' Modal window that hands the caller a decoded device log, taken either from a log file downloaded
' off a connected NEO240EN or from a local .bin file opened or dropped on a button. In delete mode
' it clears the chosen log on the device instead. The caller calls GetLogText or GetLogFilePath,
' which block in ShowDialog and then return whatever logEntries or logFileName the form set before
' closing. A download starts in GetLogFromNeo, the device's received_Log event sets readingDone,
' and Timer1_Tick polls the transfer, decodes the file and closes the form.
Imports System.ComponentModel
Imports System.IO
Imports MELDAREL.Device

Public Class formLogViewer

#Region " constants "

    Private Const TIMER_PERIOD As Integer = 500
    Private Const TIMEOUT_LIMIT As Integer = 4
#End Region

#Region " properties "

    Private WithEvents neo As NEO240EN

    ''' <summary>
    ''' True only when the constructor built its own device object; Form_Closing then disposes it
    ''' rather than touching a caller's connection.
    ''' </summary>
    Private neoObjCreated As Boolean

    Private parentLoc As Point

    Public Sub New(ByVal neo As NEO240EN, ByVal loc As Point, ByVal delMode As Boolean)
        InitializeComponent()
        Me.neo = neo
        parentLoc = loc
        Me.delMode = delMode
        ' Without a connection the window still decodes a log file, with a device object of its own.
        If Me.neo Is Nothing Then
            Me.neo = New NEO240EN
            neoObjCreated = True
        End If
        ' Downloaded logs are written to the device object's working path.
        logs_directory = Me.neo.NEOLDAWorkingPath
    End Sub

    Private Iniciado As Boolean
    Private Automatico As Boolean

    Private logEntries As Collection
    Private logFileName As String

    Private readingLog As Boolean
    Private readingDone As Boolean
    Private delMode As Boolean

    Private logs_directory As String
#End Region

#Region " Form Functions "

    Private Sub formLoad(sender As Object, e As EventArgs) Handles Me.Load
        ' Opens 330 px right of and 120 px below the point given by the caller.
        Me.Location = Point.Add(parentLoc, New Size(330, 120))
        Me.BringToFront()
    End Sub

#End Region

#Region " Deal with the neo object "

    ''' <summary>
    ''' Stays Nothing if the form closes before any log is decoded, including a downloaded user.log,
    ''' which is never decoded.
    ''' </summary>
    Public Function GetLogText() As Collection

        Me.ShowDialog()
        Return logEntries

    End Function

    Public Function GetLogFilePath() As String

        Me.ShowDialog()
        Return logFileName

    End Function

    Private Sub btnBack_Click(sender As System.Object, e As System.EventArgs) Handles btnBack.Click

        Me.Close()

    End Sub

    Private Sub form_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub

    ''' <summary>
    ''' An owned device object is disposed; a shared one has its pending UDP file transfers aborted,
    ''' so closing mid-download stops the download.
    ''' </summary>
    Private Sub Form_Closing(sender As Object, e As CancelEventArgs) Handles Me.FormClosing


        If neoObjCreated = True Then
            neo.Dispose()
            neo = Nothing
        Else
            If Not neo Is Nothing Then
                neo.foUdpFileAbortTransfers()
            End If
        End If

    End Sub

    Private Sub GetLogFromNeo(sender As Object, e As EventArgs) Handles btnDIS.Click, btnEMG.Click, btnEMGbkp.Click, btnFLT.Click, btnFLTbkp.Click, btnERR.Click, btnPA.Click
        ' Errors skip to the next statement, so binRead is still reset at the end even if a device
        ' call throws.
        On Error Resume Next
        Dim LogType As String
        Static binRead As Boolean = False
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub

        LogType = Nothing
        'see if we are done, so another button can do stuff
        If binRead = True Then Exit Sub
        'tell the method that we are not ready
        binRead = True

        ' The first branch whose button matches the sender wins; an unknown sender leaves LogType
        ' Nothing and nothing is done.
        Select Case True
            Case sender.Equals(btnDIS)
                LogType = "logDIS.bin"
            Case sender.Equals(btnFLT)
                LogType = "logFLT.bin"
            Case sender.Equals(btnEMG)
                LogType = "logEMG.bin"
            Case sender.Equals(btnFLTbkp)
                LogType = "logFLT.bkp"
            Case sender.Equals(btnEMGbkp)
                LogType = "logEMG.bkp"
            Case sender.Equals(btnERR)
                LogType = "logERR.bin"
            Case sender.Equals(btnPA)
                LogType = "user.log"
        End Select

        If LogType IsNot Nothing Then

            If delMode Then
                ' Four log types are cleared by a device command with its own code; the backups
                ' and user.log are deleted as files on the device.
                Select Case True
                    Case sender.Equals(btnDIS)
                        neo.foSetClearLog(&H21)
                    Case sender.Equals(btnFLT)
                        neo.foSetClearLog(&HB)
                    Case sender.Equals(btnEMG)
                        neo.foSetClearLog(&H16)
                    Case sender.Equals(btnERR)
                        neo.foSetClearLog(&H2C)
                    Case Else
                        neo.foUdpFileDeleteFromETXSD(LogType)
                End Select

                Me.Close()
            Else

                Dim ipStr As String = "_"
                For Each item As Byte In neo.NeoConfig.ethConfig.ip
                    ipStr &= item.ToString("D3")
                Next

                logFileName = Path.GetFileNameWithoutExtension(LogType) & ipStr & Path.GetExtension(LogType)
                logFileName = Path.Combine(logs_directory, logFileName)

                ' A stale copy is removed so that File.Exists in Timer1_Tick only sees the new
                ' download.
                If File.Exists(logFileName) Then
                    File.Delete(logFileName)
                End If

                neo.foUdpFileReadFromETXSD(LogType, logs_directory, logFileName)
                readingLog = True

                ' Blocks further requests while downloading; Timer1_Tick re-enables groupEN54 and
                ' groupSystem but never groupFile.
                groupEN54.Enabled = False
                groupSystem.Enabled = False
                groupFile.Enabled = False
            End If
        End If
        'we are ready to go again so we tell the sub that it is ok
        'to go again
        binRead = False
    End Sub

    ''' <summary>
    ''' Ignored unless this form started a download.
    ''' </summary>
    Private Sub LogDecode() Handles neo.received_Log
        If readingLog Then readingDone = True
    End Sub

    ''' <summary>
    ''' Runs every tick: it locks the device groups while disconnected, shows progress during a
    ''' transfer, and finishes a pending download once the transfer has stopped.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        On Error Resume Next
        Dim noNeoConnected As Boolean = False

        If neo Is Nothing Then
            noNeoConnected = True
        ElseIf Not neo.Connected Then
            noNeoConnected = True
        End If

        If noNeoConnected Then
            groupEN54.Enabled = False
            groupSystem.Enabled = False
            Exit Sub
        End If

        groupEN54.Enabled = True
        groupSystem.Enabled = True

        ' While a transfer runs, the tick only updates progress and waits for the next tick.
        If neo.FileTransferStatus.recieving Or neo.FileTransferStatus.sending Then
            ProgressBar1.Visible = True
            ProgressBar1.Value = neo.FileTransferStatus.progress
            Exit Sub
        End If

        ProgressBar1.Visible = False

        If readingLog Then

            ' Once no transfer is running the form closes on this tick, decoded or not; if
            ' decoding throws, the error is shown and readingLog is cleared first.
            If readingDone Then
                If File.Exists(logFileName) Then
                    Err.Clear()
                    ' The extension check is case-sensitive, so only a lower-case ".log" file
                    ' skips decoding and leaves logEntries unchanged.
                    If String.Compare(Path.GetExtension(logFileName), ".log") <> 0 Then logEntries = neo.foLogDecode(logFileName)
                    If Err.Number <> 0 Then
                        readingLog = False
                        MessageBox.Show(Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
                Me.Close()
            Else
                Me.Close()
            End If

        End If
    End Sub

#End Region

#Region " Read From file part "

    ''' <summary>
    ''' Decodes with whichever device object the form holds, so this works without a connection;
    ''' logFileName is set so GetLogFilePath returns the local path.
    ''' </summary>
    Private Sub ReadLogFromFile(filename As String)
        logEntries = neo.foLogDecode(filename)
        logFileName = filename
        readingDone = True
        Me.Close()
    End Sub

    Private Sub btnReadFromFile_Click(sender As System.Object, e As System.EventArgs) Handles btnReadFromFile.Click
        On Error Resume Next
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ReadLogFromFile(OpenFileDialog1.FileName)
        End If

    End Sub

    ''' <summary>
    ''' Clears the four command-cleared logs, then deletes the backup files and user.log, with a 50
    ''' ms pause between device commands.
    ''' </summary>
    Private Sub btnClearAllLogs_Click(sender As System.Object, e As System.EventArgs) Handles btnClearAllLogs.Click
        On Error Resume Next
        If neo Is Nothing Then Exit Sub
        If Not neo.Connected Then Exit Sub

        neo.foSetClearLog(&H21)
        System.Threading.Thread.Sleep(50)
        neo.foSetClearLog(&HB)
        System.Threading.Thread.Sleep(50)
        neo.foSetClearLog(&H16)
        System.Threading.Thread.Sleep(50)
        neo.foSetClearLog(&H2C)
        System.Threading.Thread.Sleep(50)

        neo.foUdpFileDeleteFromETXSD("logFLT.bkp")
        System.Threading.Thread.Sleep(50)
        neo.foUdpFileDeleteFromETXSD("logFLT.bkp")
        System.Threading.Thread.Sleep(50)
        neo.foUdpFileDeleteFromETXSD("logEMG.bkp")
        System.Threading.Thread.Sleep(50)
        neo.foUdpFileDeleteFromETXSD("user.log")

        Me.Close()
    End Sub

    Private Sub btnReadFromFile_DragEnter(sender As Object, e As DragEventArgs) Handles btnReadFromFile.DragEnter

        ' Accepts a copy only for exactly one dropped file whose extension is .bin, compared after
        ' lower-casing.
        Dim filePaths As String() = e.Data.GetData(DataFormats.FileDrop)
        If filePaths Is Nothing Then

            e.Effect = DragDropEffects.None

        ElseIf filePaths.Length() <> 1 Then

            e.Effect = DragDropEffects.None

        ElseIf String.Compare(Path.GetExtension(filePaths(0)).ToLower(), ".bin") <> 0 Then

            e.Effect = DragDropEffects.None

        Else

            e.Effect = DragDropEffects.Copy

        End If

    End Sub

    Private Sub btnReadFromFile_DragDrop(sender As Object, e As DragEventArgs) Handles btnReadFromFile.DragDrop

        ' Repeats the DragEnter checks, so a drop is decoded only when it holds a single .bin
        ' file.
        Dim filePaths As String() = e.Data.GetData(DataFormats.FileDrop)
        If filePaths Is Nothing Then

            Return

        ElseIf filePaths.Length() <> 1 Then

            Return

        ElseIf String.Compare(Path.GetExtension(filePaths(0)).ToLower(), ".bin") <> 0 Then

            Return

        End If

        ReadLogFromFile(filePaths(0))

    End Sub

#End Region

End Class
