' Shows, in a three-row grid, the data-version numbers reported by the connected NEO device beside
' those held by the DLL, with one column per version index. Double-clicking a column toggles
' parameter sync for that index. dgDataVersions_Update lays the grid out once, guarded by
' dgDataVersions_Init_Done. On every call it then repaints the header from the sync flags and
' refills both value rows. The double-click handler only flips the flag through neo, so the new
' header colour appears on the next update.
Imports MELDAREL.Device
Partial Public Class formSystem
    Inherits System.Windows.Forms.Form

#Region " DATA VERSIONS "


    Private Sub dgDataVersions_Update()
        ' Any exception is swallowed and execution continues at the next statement, so a failed
        ' cast or index leaves that cell unchanged instead of aborting the refresh.
        On Error Resume Next

        If Iniciado = False Then Exit Sub
        If neo Is Nothing Then Exit Sub
        If neo.Connected = False Then Exit Sub
        If neo.pvdll Is Nothing Then Exit Sub
        If neo.pvneo Is Nothing Then Exit Sub

        Dim vDLL() As Int16 = CType(neo.pvdll, Int16())
        Dim vNEO() As Int16 = CType(neo.pvneo, Int16())

        Dim i As Integer
        Dim j As Integer

        Dim k As Integer
        Dim v As NEO240EN.NEO_DATA_VERSIONS


        If dgDataVersions_Init_Done = False Then

            'init
            dgDataVersions.ColumnCount = neo.pvdll.Length + 1
            ' The column count comes from the DLL array, so five DLL versions give six columns:
            ' column 0 for labels and columns 1 to 5 for version indices 0 to 4. It is fixed at
            ' first init, so later length changes are not reflected.
            dgDataVersions.Rows.Add(3)

            dgDataVersions.Rows(0).Cells(0).Value = "***"
            dgDataVersions.Rows(1).Cells(0).Value = "NEO"
            dgDataVersions.Rows(2).Cells(0).Value = "DLL"


            dgDataVersions.Rows(0).Cells(0).Style.BackColor = Color.DarkGray
            dgDataVersions.Rows(1).Cells(0).Style.BackColor = Color.DarkGray
            dgDataVersions.Rows(2).Cells(0).Style.BackColor = Color.DarkGray

            For i = 1 To dgDataVersions.ColumnCount - 1
                'Headers Row
                dgDataVersions.Rows(0).Cells(i).Value = (i - 1).ToString
                dgDataVersions.Rows(0).Cells(i).Style.BackColor = Color.DarkGray
                v = CType(i - 1, NEO240EN.NEO_DATA_VERSIONS)
                dgDataVersions.Rows(0).Cells(i).ToolTipText = "  " & (i - 1).ToString & ": " & v.ToString
            Next i

            dgDataVersions_Init_Done = True
        End If

        For k = 1 To dgDataVersions.ColumnCount - 1
            v = CType(k - 1, NEO240EN.NEO_DATA_VERSIONS)
            ' A green header means sync is enabled for that version index and grey means it is
            ' disabled; this is how a double-click toggle becomes visible.
            If neo.GetParameterSyncEnable(v) = True Then
                dgDataVersions.Rows(0).Cells(k).Style.BackColor = Color.PaleGreen
            Else
                dgDataVersions.Rows(0).Cells(k).Style.BackColor = Color.DarkGray
            End If
        Next k

        vDLL = neo.pvdll
        vNEO = neo.pvneo

        For i = 1 To dgDataVersions.ColumnCount - 1
            'NEO Row
            dgDataVersions.Rows(1).Cells(i).Value = If(i <= vNEO.Length, vNEO(i - 1).ToString, "")

            'DLL Row
            dgDataVersions.Rows(2).Cells(i).Value = If(i <= vDLL.Length, vDLL(i - 1).ToString, "")
            ' The DLL value turns red when it differs from the device value or either side has no
            ' entry for that column, so NEO 3 against DLL 4 shows red.
            If i <= vNEO.Length AndAlso i <= vDLL.Length AndAlso vNEO(i - 1) = vDLL(i - 1) Then
                dgDataVersions.Rows(2).Cells(i).Style.ForeColor = Color.Black
            Else
                dgDataVersions.Rows(2).Cells(i).Style.ForeColor = Color.Red
            End If

        Next i

        ' AllCells columns follow their values only on .NET; under Mono they are resized here.
        dgDataVersions.AutoResizeColumns()

    End Sub

    ' Mono raises no CellContentDoubleClick for text cells: the double-click on a cell is taken.
    Private Sub dgDataVersions_CellContentDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgDataVersions.CellDoubleClick
        If Iniciado = False Then Exit Sub
        If dgDataVersions_Init_Done = False Then Exit Sub

        ' Column 0 holds the row labels and -1 is the row header, so only version columns toggle.
        ' The row is not checked, so a double-click on any of the three rows toggles the same
        ' index.
        If e.ColumnIndex < 1 Then Exit Sub

        neo.SetParameterSyncEnable(
            CType(e.ColumnIndex - 1, NEO240EN.NEO_DATA_VERSIONS),
            Not (neo.GetParameterSyncEnable(CType(e.ColumnIndex - 1, NEO240EN.NEO_DATA_VERSIONS))))

    End Sub

#End Region


End Class
