' Builds three WinForms display blocks entirely in code, each owning a TableLayoutPanel that
' places its child controls in the order they are parented. myCobranetTable shows a bundle number
' and eight submap pickers inside a group box. myFlexnetSlaveInfoTable wraps a NEO240EN device
' connection: Connect must run before RefreshInfo, which is meant to be called repeatedly and
' redraws the grid only when the device's zone data version has changed. myValueTable lays out
' name/value label pairs and rewrites the value texts through setValues.
Option Strict Off
Option Explicit On
''' <summary>
''' Children are parented to a two-column table in this order: bundle label, bundle field, then
''' eight label/combo pairs. The table therefore puts the bundle on row 0 and SubMap 1 to 8 on rows
''' 1 to 8.
''' </summary>
Public Class myCobranetTable

    Private box As System.Windows.Forms.GroupBox
    Private table As System.Windows.Forms.TableLayoutPanel
    Private label() As Label
    Public bundle As NumericUpDown
    ''' <summary>
    ''' A bound of 8 gives nine slots, but the constructor fills only indices 0 to 7, so submap(8)
    ''' stays Nothing.
    ''' </summary>
    Public submap(8) As ComboBox

    Public ReadOnly Property Location() As Point
        Get
            ' If box is Nothing, the error is swallowed and the property returns its default value
            ' (Point.Empty here, 0 for Width and Height).
            On Error Resume Next
            Location = box.Location
        End Get
    End Property

    Public ReadOnly Property Width() As Integer
        Get
            On Error Resume Next
            Width = box.Width
        End Get
    End Property

    Public ReadOnly Property Height() As Integer
        Get
            On Error Resume Next
            Height = box.Height
        End Get
    End Property
    Public ReadOnly Property Size() As Point
        Get
            On Error Resume Next
            Size = box.Size
        End Get
    End Property

    ''' <summary>
    ''' Enabled on the table also disables every child control. The getter has no error handler, so
    ''' it throws when table is Nothing, while the setter silently ignores that case.
    ''' </summary>
    Public Property Enabled() As Boolean
        Get
            Return table.Enabled
        End Get
        Set(ByVal value As Boolean)
            On Error Resume Next
            table.Enabled = value
        End Set
    End Property
    ''' <summary>
    ''' With Option Strict Off, parent is assigned late-bound to box.Parent, so it must be a Control
    ''' at run time. The input flag picks the caption and the item list; number is used only in the
    ''' caption.
    ''' </summary>
    Sub New(ByRef parent As Object, ByVal loc As Point, ByVal input As Boolean, ByVal number As Byte)
        Dim i, j As Byte

        box = New System.Windows.Forms.GroupBox()
        box.Parent = parent
        box.Location = loc
        If input Then
            box.Text = "Input Slot " & number.ToString
        Else
            box.Text = "Output Slot " & number.ToString
            box.ForeColor = Color.DarkRed
        End If
        box.AutoSize = True

        table = New System.Windows.Forms.TableLayoutPanel()
        table.Parent = box
        table.AutoSize = True
        table.AutoSizeMode = AutoSizeMode.GrowAndShrink
        ' DisplayRectangle excludes the group box caption and border, so the table starts inside
        ' the client area instead of over the title text.
        table.Location = box.DisplayRectangle.Location
        table.ColumnCount = 2
        table.RowCount = 9

        ' Nine labels: index 0 heads the bundle row, and indices 1 to 8 head the submap rows.
        ReDim label(8)
        label(0) = New System.Windows.Forms.Label()
        label(0).Dock = DockStyle.Fill
        label(0).TextAlign = ContentAlignment.MiddleRight
        label(0).Text = "Bundle"
        label(0).Font = New Font(label(0).Font, FontStyle.Bold)
        label(0).ForeColor = Color.DarkBlue
        label(0).Parent = table
        label(0).Width = 50

        Me.bundle = New NumericUpDown()
        Me.bundle.Parent = table
        ' The Decimal parts are {lo, mid, hi, flags} with zero scale, so the maximum is exactly
        ' 65535; with the default minimum the bundle range is 0 to 65535.
        Me.bundle.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.bundle.BackColor = Color.Cornsilk
        Me.bundle.TextAlign = HorizontalAlignment.Center
        Me.bundle.Width = 65

        Me.box.Show()
        Me.bundle.Show()
        Me.table.Show()

        ' label(i + 1) pairs with submap(i), so the row captioned "SubMap 1" holds submap(0).
        For i = 0 To 7
            label(i + 1) = New System.Windows.Forms.Label()
            label(i + 1).Parent = table
            label(i + 1).Dock = DockStyle.Fill
            label(i + 1).Text = "SubMap " & (i + 1).ToString
            label(i + 1).TextAlign = ContentAlignment.MiddleRight
            label(i + 1).ForeColor = Color.Black
            label(i + 1).AutoSize = False
            label(i + 1).Show()
            label(i + 1).Width = 60
            label(i + 1).Height = 15

            submap(i) = New ComboBox()
            submap(i).Parent = Me.table
            submap(i).Show()
            submap(i).AutoSize = False
            submap(i).Width = 90
            submap(i).Height = 15

            If input Then
                submap(i).Items.Add("<none>")
                submap(i).BackColor = Color.Honeydew
                For j = 1 To 8
                    submap(i).Items.Add("CN_IN " & j.ToString)
                    submap(i).BackColor = Color.Honeydew
                Next
            Else
                submap(i).Items.Add("<none>")
                submap(i).BackColor = Color.Honeydew
                For j = 1 To 8
                    submap(i).Items.Add("PHY_IN " & j.ToString)
                    submap(i).BackColor = Color.LavenderBlush
                Next
            End If
        Next
        ' Grow-and-shrink sizing is set after all children exist, so the group box fits the
        ' finished table.
        box.AutoSize = True
        box.AutoSizeMode = AutoSizeMode.GrowAndShrink

        table.Update()
        box.Update()
    End Sub
End Class
''' <summary>
''' The grid columns are built once, and RefreshInfo fills one row per output from the connected
''' device's zone data. Dispose calls Disconnect and drops the table reference.
''' </summary>
Public Class myFlexnetSlaveInfoTable

    ''' <summary>
    ''' Holds the live device connection. It is Nothing whenever Connect has failed or Disconnect
    ''' has run.
    ''' </summary>
    Private WithEvents neo As MELDAREL.Device.NEO240EN = Nothing
    Private table As TableLayoutPanel = Nothing
    Private titleLabel As Label = Nothing
    Private dgInfo As DataGridView = Nothing
    Private cOutId As DataGridViewTextBoxColumn
    Private cOutGain As DataGridViewTextBoxColumn
    Private cZoneId As DataGridViewTextBoxColumn
    Private cZoneGain As DataGridViewTextBoxColumn
    Private cSrcId As DataGridViewTextBoxColumn
    Private cSrcSimeId As DataGridViewTextBoxColumn
    Private cSrcGain As DataGridViewTextBoxColumn
    Private cSrcBundle As DataGridViewTextBoxColumn
    Private cSrcChannel As DataGridViewTextBoxColumn
    Private cOutMute As DataGridViewCheckBoxColumn
    Private cOutLoud As DataGridViewCheckBoxColumn
    Private cOutEq As DataGridViewCheckBoxColumn
    Private cZoneMute As DataGridViewCheckBoxColumn
    Private cSrcMute As DataGridViewCheckBoxColumn

    ''' <summary>
    ''' Index of the zone data version entry in both data version arrays read by RefreshInfo.
    ''' </summary>
    Private DATA_VERSION_EXTENSION_ZM As UInt16 = 41
    ''' <summary>
    ''' Version last drawn into the grid. A value of -1 means nothing is drawn yet, so the next
    ''' matching version always redraws.
    ''' </summary>
    Private lastDataVersion As Int16 = -1
    Private deviceIp As String = String.Empty

    Public ReadOnly Property Location() As Point
        Get
            On Error Resume Next
            Location = table.Location
        End Get
    End Property
    Public ReadOnly Property Width() As Integer
        Get
            On Error Resume Next
            Width = table.Width
        End Get
    End Property

    Public ReadOnly Property Height() As Integer
        Get
            On Error Resume Next
            Height = table.Height
        End Get
    End Property

    Public ReadOnly Property Size() As Point
        Get
            On Error Resume Next
            Size = table.Size
        End Get
    End Property

    Public ReadOnly Property Connected() As Boolean
        Get
            If neo Is Nothing Then Return False
            Return neo.Connected
        End Get
    End Property

    Public ReadOnly Property device_ip() As String
        Get
            Return deviceIp
        End Get
    End Property

    Sub New(ByRef parent As Object, ByVal loc As Point)
        BuildFormComponents(parent, loc)
    End Sub
    Public Sub Dispose()
        Disconnect()
        table = Nothing
    End Sub

    ''' <summary>
    ''' Any previous connection is closed first, so only one device object is ever held. The result
    ''' collection's "state" entry equal to 1 is the success branch. On success, sync is disabled
    ''' for complex settings and enabled for zone data, which is the version RefreshInfo checks. On
    ''' failure, neo returns to Nothing and deviceIp is cleared, so Connected reports False.
    ''' </summary>
    Public Sub Connect(ByVal extension_ip As String)
        If Not neo Is Nothing Then
            neo.pClose()
            neo.Dispose()
            neo = Nothing
        End If

        neo = New MELDAREL.Device.NEO240EN()
        ' Resetting makes the first RefreshInfo after a reconnect redraw, even if the new device
        ' reports the same version number as the old one.
        lastDataVersion = -1
        Dim connMsg As Collection = neo.foConnect(extension_ip, 60000, False)
        If connMsg("state") = 1 Then
            neo.BroadcastMode = False
            neo.SetParameterSyncEnable(MELDAREL.Device.NEO240EN.NEO_DATA_VERSIONS.NEDV_COMPLEX_SETTINGS_FOR_DLL, False)
            neo.SetParameterSyncEnable(MELDAREL.Device.NEO240EN.NEO_DATA_VERSIONS.NEDV_ZM, True)
            neo.pSetOnline(False)
            deviceIp = extension_ip
        Else
            neo.pClose()
            neo.Dispose()
            neo = Nothing
            deviceIp = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Safe to call repeatedly: when neo is already Nothing, nothing happens, and deviceIp is left
    ''' as it was.
    ''' </summary>
    Public Sub Disconnect()
        If Not neo Is Nothing Then
            neo.pClose()
            neo.Dispose()
            neo = Nothing
            deviceIp = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Any runtime error jumps to L0 and returns without updating lastDataVersion, so the next call
    ''' tries again.
    ''' </summary>
    Public Sub RefreshInfo()
        On Error GoTo L0

        Dim skipRebuildList As Boolean = True
        Dim isConnected As Boolean = True

        If neo Is Nothing Then
            isConnected = False
        Else
            If Not neo.Connected Then isConnected = False
        End If

        ' Each row is blanked with 14 values in grid column order: empty strings for text columns
        ' and False for checkbox columns. lastDataVersion returns to -1 so that data is redrawn
        ' once a connection returns.
        If Not isConnected Then
            titleLabel.Text = "No active connection"
            For i = 0 To dgInfo.Rows.Count - 1
                dgInfo.Rows(i).SetValues(New Object() {"", "", False, False, False, "", "", False, "", "", "", False, "", ""})
            Next
            lastDataVersion = -1
            Return
        End If

        ' Only an extension device's zone data is shown; a master device gets the same blanking as
        ' no connection.
        If (neo.NeoConfig.deviceInfo.master) Then
            titleLabel.Text = "Error: connected to NEO_Master device"
            For i = 0 To dgInfo.Rows.Count - 1
                dgInfo.Rows(i).SetValues(New Object() {"", "", False, False, False, "", "", False, "", "", "", False, "", ""})
            Next
            lastDataVersion = -1
            Return
        Else
            titleLabel.Text = "Connected to NEO_Extension with IP " & deviceIp
        End If

        Dim dvlocal() As Int16 = neo.pvdll
        Dim dvneo() As Int16 = neo.pvneo

        ' The guards return until both version arrays exist, have at least 42 entries (index 41
        ' must be valid), hold non-negative values at that index and agree with each other. So the
        ' grid only updates once the local copy has been synced with the device.
        If dvlocal Is Nothing Or neo.pvneo Is Nothing Then Return
        If dvlocal.Length < DATA_VERSION_EXTENSION_ZM + 1 Then Return
        If dvneo.Length < DATA_VERSION_EXTENSION_ZM + 1 Then Return

        If dvlocal(DATA_VERSION_EXTENSION_ZM) < 0 Then Return
        If dvneo(DATA_VERSION_EXTENSION_ZM) < 0 Then Return

        If dvlocal(DATA_VERSION_EXTENSION_ZM) <> dvneo(DATA_VERSION_EXTENSION_ZM) Then Return

        ' Skips unchanged data. Example: with version 5 drawn, another call at 5 returns here;
        ' once both sides reach 6, the grid is redrawn and lastDataVersion becomes 6.
        If dvlocal(DATA_VERSION_EXTENSION_ZM) = lastDataVersion Then Return

        Dim conf As MELDAREL.Device.NEO240EN.sNEO240EN_NEO_CONFIG = neo.NeoConfig

        ' skipRebuildList stays True when the output count already matches the row count, so
        ' existing rows are overwritten. It becomes False when there are no outputs, leaving the
        ' grid empty. On a count mismatch the rows are recreated before filling; e.g. 8 rows and
        ' 12 outputs gives 12 fresh rows.
        With conf.zm_ex
            If .outputs Is Nothing Then
                dgInfo.Rows.Clear()
                skipRebuildList = False
            Else
                If Not .outputs.Length > 0 Then
                    dgInfo.Rows.Clear()
                    skipRebuildList = False
                Else
                    If Not .outputs.Length = dgInfo.Rows.Count Then
                        dgInfo.Rows.Clear()
                        dgInfo.Rows.Add(.outputs.Length)
                        skipRebuildList = True
                    End If
                End If
            End If

            If skipRebuildList Then
                For i = 0 To .outputs.Length - 1

                    With .outputs(i)
                        ' The value order must match the column order added in
                        ' BuildFormComponents; reordering either one shifts data into the wrong
                        ' columns or puts non-Boolean values into checkbox cells.
                        dgInfo.Rows(i).SetValues(New Object() {.outputId, .gain, .mute, .loudness, .equalizer, _
                                              .zone_id, .zone_gain, .zone_mute, _
                                              .src_id, .src_simeId, .src_gain, .src_mute, .src_cn_bundle, .src_cn_channel})

                    End With
                Next
            End If

        End With

        ' Recorded only after a successful fill, so a failed pass is retried on the next call.
        lastDataVersion = dvlocal(DATA_VERSION_EXTENSION_ZM)

        Return
L0:

    End Sub

    ''' <summary>
    ''' Every column is read-only and not sortable, because the grid only mirrors device data. The
    ''' layout table has two rows: a fixed 30-pixel title row and the grid, which docks to fill the
    ''' rest.
    ''' </summary>
    Private Sub BuildFormComponents(ByRef parent As Object, ByVal loc As Point)

        titleLabel = New Label()
        titleLabel.AutoSize = True
        titleLabel.Text = "No active connection"
        titleLabel.ForeColor = Color.DarkBlue

        cOutId = New DataGridViewTextBoxColumn

        cOutId.HeaderText = "Output ID"
        cOutId.MaxInputLength = 10
        cOutId.ReadOnly = True
        cOutId.SortMode = DataGridViewColumnSortMode.NotSortable
        cOutId.Width = 60

        cOutGain = New DataGridViewTextBoxColumn

        cOutGain.HeaderText = "Gain"
        cOutGain.MaxInputLength = 10
        cOutGain.ReadOnly = True
        cOutGain.SortMode = DataGridViewColumnSortMode.NotSortable
        cOutGain.Width = 60

        cZoneId = New DataGridViewTextBoxColumn

        cZoneId.HeaderText = "Zone ID"
        cZoneId.MaxInputLength = 10
        cZoneId.ReadOnly = True
        cZoneId.SortMode = DataGridViewColumnSortMode.NotSortable
        cZoneId.Width = 60

        cZoneGain = New DataGridViewTextBoxColumn

        cZoneGain.HeaderText = "Zone Gain"
        cZoneGain.MaxInputLength = 10
        cZoneGain.ReadOnly = True
        cZoneGain.SortMode = DataGridViewColumnSortMode.NotSortable
        cZoneGain.Width = 65

        cSrcId = New DataGridViewTextBoxColumn

        cSrcId.HeaderText = "Src ID"
        cSrcId.MaxInputLength = 10
        cSrcId.ReadOnly = True
        cSrcId.SortMode = DataGridViewColumnSortMode.NotSortable
        cSrcId.Width = 60

        cSrcSimeId = New DataGridViewTextBoxColumn

        cSrcSimeId.HeaderText = "SimeID"
        cSrcSimeId.MaxInputLength = 10
        cSrcSimeId.ReadOnly = True
        cSrcSimeId.SortMode = DataGridViewColumnSortMode.NotSortable
        cSrcSimeId.Width = 60

        cSrcGain = New DataGridViewTextBoxColumn

        cSrcGain.HeaderText = "Src Gain"
        cSrcGain.MaxInputLength = 10
        cSrcGain.ReadOnly = True
        cSrcGain.SortMode = DataGridViewColumnSortMode.NotSortable
        cSrcGain.Width = 60

        cSrcBundle = New DataGridViewTextBoxColumn

        cSrcBundle.HeaderText = "Bundle"
        cSrcBundle.MaxInputLength = 10
        cSrcBundle.ReadOnly = True
        cSrcBundle.SortMode = DataGridViewColumnSortMode.NotSortable
        cSrcBundle.Width = 60

        cSrcChannel = New DataGridViewTextBoxColumn

        cSrcChannel.HeaderText = "Channel"
        cSrcChannel.MaxInputLength = 10
        cSrcChannel.ReadOnly = True
        cSrcChannel.SortMode = DataGridViewColumnSortMode.NotSortable
        cSrcChannel.Width = 60
        ' Fill mode makes the Channel column take whatever width is left over, while the other
        ' columns keep fixed widths.
        cSrcChannel.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        cOutMute = New DataGridViewCheckBoxColumn
        cOutMute.FlatStyle = FlatStyle.Flat
        cOutMute.HeaderText = "Mute"
        cOutMute.ReadOnly = True
        cOutMute.Resizable = DataGridViewTriState.[False]
        cOutMute.Width = 60

        cOutEq = New DataGridViewCheckBoxColumn
        cOutEq.FlatStyle = FlatStyle.Flat
        cOutEq.HeaderText = "Eq"
        cOutEq.ReadOnly = True
        cOutEq.Resizable = DataGridViewTriState.[False]
        cOutEq.Width = 60

        cOutLoud = New DataGridViewCheckBoxColumn
        cOutLoud.FlatStyle = FlatStyle.Flat
        cOutLoud.HeaderText = "Loud"
        cOutLoud.ReadOnly = True
        cOutLoud.Resizable = DataGridViewTriState.[False]
        cOutLoud.Width = 60

        cZoneMute = New DataGridViewCheckBoxColumn
        cZoneMute.FlatStyle = FlatStyle.Flat
        cZoneMute.HeaderText = "Zone Mute"
        cZoneMute.ReadOnly = True
        cZoneMute.Resizable = DataGridViewTriState.[False]
        cZoneMute.Width = 65

        cSrcMute = New DataGridViewCheckBoxColumn
        cSrcMute.FlatStyle = FlatStyle.Flat
        cSrcMute.HeaderText = "Src Mute"
        cSrcMute.ReadOnly = True
        cSrcMute.Resizable = DataGridViewTriState.[False]
        cSrcMute.Width = 60

        dgInfo = New DataGridView()

        With dgInfo
            .Dock = DockStyle.Fill
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeRows = False
            .BackgroundColor = System.Drawing.Color.Silver
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            ' This order defines the array order expected by every SetValues call in RefreshInfo.
            .Columns.AddRange(New DataGridViewColumn() {cOutId, cOutGain, cOutMute, cOutLoud, cOutEq, cZoneId, cZoneGain, cZoneMute, cSrcId, cSrcSimeId, cSrcGain, cSrcMute, cSrcBundle, cSrcChannel})
            .Location = New System.Drawing.Point(34, 44)
            .MultiSelect = False
            .Name = "dgOutputConfig"
            .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .RowHeadersVisible = False
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' The grid starts with eight empty rows, so the disconnected-state blanking has rows
            ' to act on before any data arrives.
            .Rows.Add(8)
            .BorderStyle = System.Windows.Forms.BorderStyle.None
        End With

        table = New TableLayoutPanel()
        With table
            .Padding = New Padding(10)
            .Parent = parent
            .Location = loc
            .ColumnCount = 1
            .RowCount = 2
            .GrowStyle = TableLayoutPanelGrowStyle.AddRows
            .Dock = DockStyle.Fill
            .Visible = True
            .RowStyles.Add(New RowStyle(SizeType.Absolute, 30))
            .Controls.Add(titleLabel)
            .Controls.Add(dgInfo)
        End With
    End Sub

End Class
''' <summary>
''' A titled block of name/value label pairs. Fewer than four values use two columns (one pair per
''' row); four or more use four columns (two pairs per row). The title spans the whole first row.
''' </summary>
Public Class myValueTable
    Private table As TableLayoutPanel
    Private title_label As Label
    Private labels(), values() As Label

    ''' <summary>
    ''' names must hold at least nvalues entries, because each label reads names(i).
    ''' </summary>
    Public Sub New(ByRef form As Object, ByRef title As String, ByVal loc As Point, ByVal nvalues As Byte, ByVal names() As String)
        Dim i As Byte
        table = New TableLayoutPanel
        title_label = New Label

        ReDim labels(nvalues - 1)
        ReDim values(nvalues - 1)

        For i = 0 To nvalues - 1
            labels(i) = New Label
            values(i) = New Label
        Next

        table.Parent = form
        table.BackColor = Color.DarkGray
        table.Width = 20
        table.Height = 20

        table.AutoSize = True

        If nvalues < 4 Then
            table.ColumnCount = 2
            table.RowCount = nvalues + 1
        Else
            table.ColumnCount = 4
            ' The division is floating point, and the result is converted to Integer on
            ' assignment. For example, 6 values give 6 / 2 + 1 = 4 rows: the title plus three rows
            ' of two pairs. The default AddRows grow style adds rows if the count comes out short.
            table.RowCount = nvalues / 2 + 1
        End If

        title_label.Parent = table
        title_label.Height = 25
        title_label.Width = table.Width
        title_label.Text = title
        title_label.TextAlign = ContentAlignment.BottomLeft
        title_label.Visible = True
        title_label.ForeColor = Color.AliceBlue

        title_label.Show()
        ' Spanning every column keeps the title alone on row 0, so the pairs start on the next
        ' row.
        table.SetColumnSpan(title_label, table.ColumnCount)

        For i = 0 To nvalues - 1
            labels(i).Parent = table
            labels(i).Width = 80
            labels(i).Height = 20
            labels(i).Text = names(i)
            labels(i).Visible = True
            labels(i).TextAlign = ContentAlignment.MiddleRight
            labels(i).Show()

            values(i).Parent = table
            values(i).Height = 20
            ' The placeholder text stays visible until setValues writes real values.
            values(i).Text = "000000.000"
            values(i).Visible = True
            values(i).TextAlign = ContentAlignment.MiddleLeft
            values(i).Width = 80
            values(i).Show()
        Next
        ' A form that sizes itself (AutoSize) leaves its children's size alone under Mono.
        table.Size = table.PreferredSize
        ' The title width is set again after the table has been sized to its preferred size, so
        ' the title matches the final table width.
        title_label.Width = table.Width
        table.Location = loc
        table.Visible = True
        table.Show()
    End Sub

    ''' <summary>
    ''' Only as many labels as exist are updated, up to eight; extra arguments are ignored, and
    ''' values beyond the eighth can't be set. Omitted arguments display as "0".
    ''' </summary>
    Public Sub setValues(Optional ByVal v1 = 0, Optional ByVal v2 = 0, Optional ByVal v3 = 0, Optional ByVal v4 = 0, Optional ByVal v5 = 0, Optional ByVal v6 = 0, Optional ByVal v7 = 0, Optional ByVal v8 = 0)
        If values.Length > 0 Then values(0).Text = v1.ToString
        If values.Length > 1 Then values(1).Text = v2.ToString
        If values.Length > 2 Then values(2).Text = v3.ToString
        If values.Length > 3 Then values(3).Text = v4.ToString
        If values.Length > 4 Then values(4).Text = v5.ToString
        If values.Length > 5 Then values(5).Text = v6.ToString
        If values.Length > 6 Then values(6).Text = v7.ToString
        If values.Length > 7 Then values(7).Text = v8.ToString
    End Sub

    Public Function getPos() As Point
        getPos = table.Location
    End Function

    ''' <summary>
    ''' The Integer height is converted to UInt32 for the caller.
    ''' </summary>
    Public Function getHeight() As UInt32
        getHeight = table.Size.Height
    End Function

    Public Function getWidth() As UInt32
        getWidth = table.Size.Width
    End Function

End Class
