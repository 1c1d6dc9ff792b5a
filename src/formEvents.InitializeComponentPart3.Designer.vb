Partial Class formEvents
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.numEventSeqRepetitions)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.chkEventSeqLoop)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.btnQueueAction)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.lbActionsSequence)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.cbEventExeMode)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.Label63)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.labelOutCondition)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.cbEventRetType)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.cbOutConditions)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.Label18)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.Panel4)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.numEventTimeoutSec)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.Label15)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.labelAvailableActions)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.numEventTimeoutMin)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.cbInConditions)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.cbAAvailable)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.numEventPrio)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.Label17)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.Label19)
        Me.SplitContainerEventsTab.Panel1.Controls.Add(Me.Label24)
        Me.SplitContainerEventsTab.Panel2.Controls.Add(Me.SplitContainer5)
        Me.SplitContainerEventsTab.Size = New System.Drawing.Size(867, 513)
        Me.SplitContainerEventsTab.SplitterDistance = 255
        Me.SplitContainerEventsTab.TabIndex = 17
        '
        'chkEventEnabled
        '
        Me.chkEventEnabled.AutoSize = True
        Me.chkEventEnabled.Checked = True
        Me.chkEventEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEventEnabled.Location = New System.Drawing.Point(192, 105)
        Me.chkEventEnabled.Name = "chkEventEnabled"
        Me.chkEventEnabled.Size = New System.Drawing.Size(65, 17)
        Me.chkEventEnabled.TabIndex = 54
        Me.chkEventEnabled.Text = "Enabled"
        Me.chkEventEnabled.UseVisualStyleBackColor = True
        '
        'chkRememberTrigger
        '
        Me.chkRememberTrigger.AutoSize = True
        Me.chkRememberTrigger.Checked = True
        Me.chkRememberTrigger.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRememberTrigger.Location = New System.Drawing.Point(192, 53)
        Me.chkRememberTrigger.Name = "chkRememberTrigger"
        Me.chkRememberTrigger.Size = New System.Drawing.Size(113, 17)
        Me.chkRememberTrigger.TabIndex = 53
        Me.chkRememberTrigger.Text = "Remember Trigger"
        Me.chkRememberTrigger.UseVisualStyleBackColor = True
        '
        'chkEvacSequence
        '
        Me.chkEvacSequence.AutoSize = True
        Me.chkEvacSequence.Location = New System.Drawing.Point(192, 27)
        Me.chkEvacSequence.Name = "chkEvacSequence"
        Me.chkEvacSequence.Size = New System.Drawing.Size(132, 17)
        Me.chkEvacSequence.TabIndex = 52
        Me.chkEvacSequence.Text = "Evacuation Sequence"
        Me.chkEvacSequence.UseVisualStyleBackColor = True
        '
        'chkUndoActions
        '
        Me.chkUndoActions.AutoSize = True
        Me.chkUndoActions.Checked = True
        Me.chkUndoActions.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUndoActions.Location = New System.Drawing.Point(192, 79)
        Me.chkUndoActions.Name = "chkUndoActions"
        Me.chkUndoActions.Size = New System.Drawing.Size(134, 17)
        Me.chkUndoActions.TabIndex = 50
        Me.chkUndoActions.Text = "Undo Changes On Exit"
        Me.chkUndoActions.UseVisualStyleBackColor = True
        '
        'numEventSeqRepetitions
        '
        Me.numEventSeqRepetitions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numEventSeqRepetitions.Location = New System.Drawing.Point(359, 155)
        Me.numEventSeqRepetitions.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numEventSeqRepetitions.Name = "numEventSeqRepetitions"
        Me.numEventSeqRepetitions.Size = New System.Drawing.Size(57, 21)
        Me.numEventSeqRepetitions.TabIndex = 48
        Me.numEventSeqRepetitions.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numEventSeqRepetitions.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkEventSeqLoop
        '
        Me.chkEventSeqLoop.AutoSize = True
        Me.chkEventSeqLoop.Location = New System.Drawing.Point(421, 158)
        Me.chkEventSeqLoop.Name = "chkEventSeqLoop"
        Me.chkEventSeqLoop.Size = New System.Drawing.Size(50, 17)
        Me.chkEventSeqLoop.TabIndex = 47
        Me.chkEventSeqLoop.Text = "Loop"
        Me.chkEventSeqLoop.UseVisualStyleBackColor = True
        '
        'btnQueueAction
        '
        Me.btnQueueAction.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQueueAction.Location = New System.Drawing.Point(554, 45)
        Me.btnQueueAction.Name = "btnQueueAction"
        Me.btnQueueAction.Size = New System.Drawing.Size(71, 20)
        Me.btnQueueAction.TabIndex = 45
        Me.btnQueueAction.TabStop = False
        Me.btnQueueAction.Text = "Queue"
        Me.btnQueueAction.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnQueueAction.UseVisualStyleBackColor = True
        '
        'lbActionsSequence
        '
        Me.lbActionsSequence.ContextMenuStrip = Me.ContextMenuActionList
        Me.lbActionsSequence.FormattingEnabled = True
        Me.lbActionsSequence.Location = New System.Drawing.Point(502, 67)
        Me.lbActionsSequence.Name = "lbActionsSequence"
        Me.lbActionsSequence.Size = New System.Drawing.Size(178, 108)
        Me.lbActionsSequence.TabIndex = 44
        '
        'ContextMenuActionList
        '
        Me.ContextMenuActionList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4})
        Me.ContextMenuActionList.Name = "ContextMenuStrip1"
        Me.ContextMenuActionList.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ContextMenuActionList.ShowImageMargin = False
        Me.ContextMenuActionList.Size = New System.Drawing.Size(114, 92)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(113, 22)
        Me.ToolStripMenuItem1.Text = "Move Up"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(113, 22)
        Me.ToolStripMenuItem2.Text = "Move Down"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(113, 22)
        Me.ToolStripMenuItem3.Text = "Delete"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(113, 22)
        Me.ToolStripMenuItem4.Text = "Delete All"
        '
        'cbEventExeMode
        '
        Me.cbEventExeMode.FormattingEnabled = True
        Me.cbEventExeMode.Items.AddRange(New Object() {"Full", "Partial"})
        Me.cbEventExeMode.Location = New System.Drawing.Point(359, 28)
        Me.cbEventExeMode.MaxDropDownItems = 20
        Me.cbEventExeMode.Name = "cbEventExeMode"
        Me.cbEventExeMode.Size = New System.Drawing.Size(101, 21)
        Me.cbEventExeMode.TabIndex = 43
        Me.cbEventExeMode.TabStop = False
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(359, 14)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(84, 13)
        Me.Label63.TabIndex = 42
        Me.Label63.Text = "Execution Mode"
        '
        'labelOutCondition
        '
        Me.labelOutCondition.AutoSize = True
        Me.labelOutCondition.Location = New System.Drawing.Point(14, 88)
        Me.labelOutCondition.Name = "labelOutCondition"
        Me.labelOutCondition.Size = New System.Drawing.Size(119, 13)
        Me.labelOutCondition.TabIndex = 9
        Me.labelOutCondition.Text = "Select Output Condition"
        '
        'cbEventRetType
        '
        Me.cbEventRetType.FormattingEnabled = True
        Me.cbEventRetType.Items.AddRange(New Object() {"Single", "In-out", "Action"})
        Me.cbEventRetType.Location = New System.Drawing.Point(14, 65)
        Me.cbEventRetType.MaxDropDownItems = 20
        Me.cbEventRetType.Name = "cbEventRetType"
        Me.cbEventRetType.Size = New System.Drawing.Size(152, 21)
        Me.cbEventRetType.TabIndex = 41
        Me.cbEventRetType.TabStop = False
        '
        'cbOutConditions
        '
        Me.cbOutConditions.FormattingEnabled = True
        Me.cbOutConditions.Items.AddRange(New Object() {""})
        Me.cbOutConditions.Location = New System.Drawing.Point(14, 102)
        Me.cbOutConditions.MaxDropDownItems = 20
        Me.cbOutConditions.Name = "cbOutConditions"
        Me.cbOutConditions.Size = New System.Drawing.Size(152, 21)
        Me.cbOutConditions.TabIndex = 8
        Me.cbOutConditions.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(14, 51)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(66, 13)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "Return Type"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.btnEditEvent)
        Me.Panel4.Controls.Add(Me.Label35)
        Me.Panel4.Controls.Add(Me.Label39)
        Me.Panel4.Controls.Add(Me.txtEventDesc)
        Me.Panel4.Controls.Add(Me.txtEventName)
        Me.Panel4.Controls.Add(Me.btnAddEvent)
        Me.Panel4.Location = New System.Drawing.Point(10, 190)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(670, 60)
        Me.Panel4.TabIndex = 33
        '
        'btnEditEvent
        '
        Me.btnEditEvent.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditEvent.ForeColor = System.Drawing.Color.Navy
        Me.btnEditEvent.Location = New System.Drawing.Point(495, 19)
        Me.btnEditEvent.Name = "btnEditEvent"
        Me.btnEditEvent.Size = New System.Drawing.Size(79, 34)
        Me.btnEditEvent.TabIndex = 55
        Me.btnEditEvent.Text = "EDIT"
        Me.btnEditEvent.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 36)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(91, 13)
        Me.Label35.TabIndex = 30
        Me.Label35.Text = "Event Description"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(6, 15)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(66, 13)
        Me.Label39.TabIndex = 29
        Me.Label39.Text = "Event Name"
        '
        'txtEventDesc
        '
        Me.txtEventDesc.Location = New System.Drawing.Point(130, 33)
        Me.txtEventDesc.MaxLength = 64
        Me.txtEventDesc.Name = "txtEventDesc"
        Me.txtEventDesc.Size = New System.Drawing.Size(277, 20)
        Me.txtEventDesc.TabIndex = 28
        '
        'txtEventName
        '
        Me.txtEventName.Location = New System.Drawing.Point(130, 12)
        Me.txtEventName.MaxLength = 32
        Me.txtEventName.Name = "txtEventName"
        Me.txtEventName.Size = New System.Drawing.Size(277, 20)
        Me.txtEventName.TabIndex = 27
        '
        'btnAddEvent
        '
        Me.btnAddEvent.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddEvent.ForeColor = System.Drawing.Color.Green
        Me.btnAddEvent.Location = New System.Drawing.Point(580, 19)
        Me.btnAddEvent.Name = "btnAddEvent"
        Me.btnAddEvent.Size = New System.Drawing.Size(79, 34)
        Me.btnAddEvent.TabIndex = 18
        Me.btnAddEvent.Text = "ADD"
        Me.btnAddEvent.UseVisualStyleBackColor = True
        '
        'numEventTimeoutSec
        '
        Me.numEventTimeoutSec.Location = New System.Drawing.Point(418, 113)
        Me.numEventTimeoutSec.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.numEventTimeoutSec.Name = "numEventTimeoutSec"
        Me.numEventTimeoutSec.Size = New System.Drawing.Size(44, 20)
        Me.numEventTimeoutSec.TabIndex = 27
        Me.numEventTimeoutSec.TabStop = False
        Me.numEventTimeoutSec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(14, 14)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(111, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Select Input Condition"
        '
        'labelAvailableActions
        '
        Me.labelAvailableActions.AutoSize = True
        Me.labelAvailableActions.Location = New System.Drawing.Point(499, 10)
        Me.labelAvailableActions.Name = "labelAvailableActions"
        Me.labelAvailableActions.Size = New System.Drawing.Size(88, 13)
        Me.labelAvailableActions.TabIndex = 6
        Me.labelAvailableActions.Text = "Available Actions"
        '
        'numEventTimeoutMin
        '
        Me.numEventTimeoutMin.Location = New System.Drawing.Point(359, 113)
        Me.numEventTimeoutMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.numEventTimeoutMin.Name = "numEventTimeoutMin"
        Me.numEventTimeoutMin.Size = New System.Drawing.Size(44, 20)
        Me.numEventTimeoutMin.TabIndex = 15
        Me.numEventTimeoutMin.TabStop = False
        Me.numEventTimeoutMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbInConditions
        '
        Me.cbInConditions.FormattingEnabled = True
        Me.cbInConditions.Items.AddRange(New Object() {""})
        Me.cbInConditions.Location = New System.Drawing.Point(14, 28)
        Me.cbInConditions.MaxDropDownItems = 20
        Me.cbInConditions.Name = "cbInConditions"
        Me.cbInConditions.Size = New System.Drawing.Size(152, 21)
        Me.cbInConditions.TabIndex = 7
        Me.cbInConditions.TabStop = False
        '
        'cbAAvailable
        '
        Me.cbAAvailable.FormattingEnabled = True
        Me.cbAAvailable.Items.AddRange(New Object() {""})
        Me.cbAAvailable.Location = New System.Drawing.Point(502, 24)
        Me.cbAAvailable.MaxDropDownItems = 20
        Me.cbAAvailable.Name = "cbAAvailable"
        Me.cbAAvailable.Size = New System.Drawing.Size(178, 21)
        Me.cbAAvailable.TabIndex = 8
        Me.cbAAvailable.TabStop = False
        '
        'numEventPrio
        '
        Me.numEventPrio.Location = New System.Drawing.Point(359, 70)
        Me.numEventPrio.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numEventPrio.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numEventPrio.Name = "numEventPrio"
        Me.numEventPrio.Size = New System.Drawing.Size(103, 20)
        Me.numEventPrio.TabIndex = 11
        Me.numEventPrio.TabStop = False
        Me.numEventPrio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numEventPrio.Value = New Decimal(New Integer() {99, 0, 0, 0})
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(359, 55)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(54, 13)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "Prio Level"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(359, 98)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(102, 13)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "Timeout   [min : sec]"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(416, 114)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(14, 20)
        Me.Label24.TabIndex = 28
        Me.Label24.Text = ":"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitContainer5.IsSplitterFixed = True
        Me.SplitContainer5.Location = New System.Drawing.Point(0, 5)
        Me.SplitContainer5.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label16)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.SplitContainer1)
        Me.SplitContainer5.Size = New System.Drawing.Size(867, 249)
        Me.SplitContainer5.SplitterDistance = 25
        Me.SplitContainer5.TabIndex = 26
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(3, 11)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(98, 13)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "Installed Events"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.datagridEvents)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnClearSelEvents)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnClearAllEvents)
        Me.SplitContainer1.Panel2MinSize = 30
        Me.SplitContainer1.Size = New System.Drawing.Size(867, 220)
        Me.SplitContainer1.SplitterDistance = 186
        Me.SplitContainer1.TabIndex = 24
        '
        'datagridEvents
        '
        Me.datagridEvents.AllowUserToAddRows = False
        Me.datagridEvents.AllowUserToDeleteRows = False
        Me.datagridEvents.AllowUserToResizeRows = False
        Me.datagridEvents.BackgroundColor = System.Drawing.Color.Silver
        Me.datagridEvents.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.datagridEvents.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.datagridEvents.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.datagridEvents.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6, Me.Column16, Me.DataGridViewCheckBoxColumn3, Me.Enabled, Me.Column1, Me.DataGridViewTextBoxColumn7, Me.Cond_out, Me.Action, Me.Column6, Me.Column2, Me.Column7, Me.Column8, Me.Column10, Me.Column9, Me.Column3, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn10, Me.Column14})
        Me.datagridEvents.ContextMenuStrip = Me.CommonContextMenuStrip
        Me.datagridEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.datagridEvents.Location = New System.Drawing.Point(0, 0)
        Me.datagridEvents.Margin = New System.Windows.Forms.Padding(0)
        Me.datagridEvents.MultiSelect = False
        Me.datagridEvents.Name = "datagridEvents"
        Me.datagridEvents.ReadOnly = True
        Me.datagridEvents.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.datagridEvents.RowHeadersVisible = False
        Me.datagridEvents.RowTemplate.Height = 18
        Me.datagridEvents.RowTemplate.ReadOnly = True
        Me.datagridEvents.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.datagridEvents.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.datagridEvents.ShowCellToolTips = False
        Me.datagridEvents.ShowEditingIcon = False
        Me.datagridEvents.Size = New System.Drawing.Size(867, 186)
        Me.datagridEvents.TabIndex = 23
        Me.datagridEvents.TabStop = False
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn6.HeaderText = "Id"
        Me.DataGridViewTextBoxColumn6.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 30
        '
        'Column16
        '
        Me.Column16.HeaderText = "Uiid"
        Me.Column16.MaxInputLength = 10
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.Width = 30
        '
        'DataGridViewCheckBoxColumn3
        '
        Me.DataGridViewCheckBoxColumn3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewCheckBoxColumn3.HeaderText = "In Use"
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        Me.DataGridViewCheckBoxColumn3.ReadOnly = True
        Me.DataGridViewCheckBoxColumn3.Width = 45
        '
        'Enabled
        '
        Me.Enabled.HeaderText = "Enabled"
        Me.Enabled.Name = "Enabled"
        Me.Enabled.ReadOnly = True
        Me.Enabled.Width = 50
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column1.HeaderText = "Prio"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 30
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn7.HeaderText = "C_in"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 40
        '
        'Cond_out
        '
        Me.Cond_out.HeaderText = "C_out"
        Me.Cond_out.Name = "Cond_out"
        Me.Cond_out.ReadOnly = True
        Me.Cond_out.Width = 40
        '
        'Action
        '
        Me.Action.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Action.HeaderText = "Actions"
        Me.Action.Name = "Action"
        Me.Action.ReadOnly = True
        Me.Action.Width = 55
        '
        'Column6
        '
        Me.Column6.HeaderText = "Type"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 45
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column2.HeaderText = "Return"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 45
        '
        'Column7
        '
        Me.Column7.HeaderText = "Rep"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 45
        '
        'Column8
        '
        Me.Column8.HeaderText = "Undo"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Width = 45
        '
        'Column10
        '
        Me.Column10.HeaderText = "Remember"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Width = 60
        '
        'Column9
        '
        Me.Column9.HeaderText = "Evac"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Width = 45
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column3.HeaderText = "Timeout"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 50
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn8.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 90
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn10.HeaderText = "Description"
        Me.DataGridViewTextBoxColumn10.MinimumWidth = 50
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 85
        '
        'Column14
        '
        Me.Column14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column14.HeaderText = "Last Execution"
        Me.Column14.MinimumWidth = 100
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.Width = 102
        '
        'btnClearSelEvents
        '
        Me.btnClearSelEvents.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearSelEvents.Location = New System.Drawing.Point(380, 5)
        Me.btnClearSelEvents.Name = "btnClearSelEvents"
        Me.btnClearSelEvents.Size = New System.Drawing.Size(87, 20)
        Me.btnClearSelEvents.TabIndex = 15
        Me.btnClearSelEvents.TabStop = False
        Me.btnClearSelEvents.Text = "Clear Selected"
        Me.btnClearSelEvents.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClearSelEvents.UseVisualStyleBackColor = True
        '
        'btnClearAllEvents
        '
        Me.btnClearAllEvents.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearAllEvents.Location = New System.Drawing.Point(293, 5)
        Me.btnClearAllEvents.Name = "btnClearAllEvents"
        Me.btnClearAllEvents.Size = New System.Drawing.Size(87, 20)
        Me.btnClearAllEvents.TabIndex = 17
        Me.btnClearAllEvents.TabStop = False
        Me.btnClearAllEvents.Text = "Clear All"
        Me.btnClearAllEvents.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClearAllEvents.UseVisualStyleBackColor = True
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 538)
        Me.StatusStrip1.Margin = New System.Windows.Forms.Padding(20)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StatusStrip1.Size = New System.Drawing.Size(1137, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 37
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(15, 17)
        Me.ToolStripStatusLabel1.Text = ".."
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'formEvents
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(1137, 560)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.SplitContainerTop)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formEvents"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Events Configuration"
        Me.SplitContainerTop.Panel1.ResumeLayout(False)
        Me.SplitContainerTop.Panel1.PerformLayout()
        Me.SplitContainerTop.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerTop.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageTrig.ResumeLayout(False)
        Me.SplitContainerTriggersTab.Panel1.ResumeLayout(False)
        Me.SplitContainerTriggersTab.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerTriggersTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerTriggersTab.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.SplitContainer9.Panel1.ResumeLayout(False)
        Me.SplitContainer9.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer9.ResumeLayout(False)
        Me.PanelTrigGPIO.ResumeLayout(False)
        Me.PanelTrigGPIO.PerformLayout()
        Me.PanelTrigACSI.ResumeLayout(False)
        Me.PanelTrigACSI.PerformLayout()
        Me.PanelTrigInput.ResumeLayout(False)
        Me.PanelTrigInput.PerformLayout()
        CType(Me.numTrigInputLevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTrigCondEvent.ResumeLayout(False)
        Me.PanelTrigCondEvent.PerformLayout()
        Me.PanelTrigTime.ResumeLayout(False)
        Me.PanelTrigTime.PerformLayout()
        CType(Me.numTimeStartSec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelTimeFinish.ResumeLayout(False)
        Me.panelTimeFinish.PerformLayout()
        CType(Me.numTimeFinishSec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTimeFinishMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTimeFinishHour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTimeStartMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTimeStartHour, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTrigCommand.ResumeLayout(False)
        Me.PanelTrigCommand.PerformLayout()
        Me.panelPort485selection.ResumeLayout(False)
        Me.panelPort485selection.PerformLayout()
        Me.PanelTrigDate.ResumeLayout(False)
        Me.PanelTrigDate.PerformLayout()
        Me.PanelDate.ResumeLayout(False)
        Me.SplitContainer10.Panel1.ResumeLayout(False)
        Me.SplitContainer10.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer10.ResumeLayout(False)
        Me.panelDateItemsIgnore.ResumeLayout(False)
        Me.panelDateItemsIgnore.PerformLayout()
        Me.PanelDaysOfTheWeek.ResumeLayout(False)
        Me.PanelDaysOfTheWeek.PerformLayout()
        Me.PanelDatePeriod.ResumeLayout(False)
        Me.PanelDatePeriod.PerformLayout()
        Me.PanelSysTrigger.ResumeLayout(False)
        Me.PanelSysTrigger.PerformLayout()
        Me.PanelTrigECI.ResumeLayout(False)
        Me.PanelTrigECI.PerformLayout()
        CType(Me.numECITrig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer8.Panel1.ResumeLayout(False)
        Me.SplitContainer8.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer8.ResumeLayout(False)
        CType(Me.datagridTriggers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CommonContextMenuStrip.ResumeLayout(False)
        Me.TabPageCond.ResumeLayout(False)
        Me.SplitContainerConditionsTab.Panel1.ResumeLayout(False)
        Me.SplitContainerConditionsTab.Panel1.PerformLayout()
        Me.SplitContainerConditionsTab.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerConditionsTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerConditionsTab.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer7.Panel1.ResumeLayout(False)
        Me.SplitContainer7.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer7.ResumeLayout(False)
        CType(Me.datagridConditions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAct.ResumeLayout(False)
        Me.SplitContainerActionsTab.Panel1.ResumeLayout(False)
        Me.SplitContainerActionsTab.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerActionsTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerActionsTab.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.SplitContainerActionsTop.Panel1.ResumeLayout(False)
        Me.SplitContainerActionsTop.Panel1.PerformLayout()
        Me.SplitContainerActionsTop.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerActionsTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerActionsTop.ResumeLayout(False)
        Me.SplitContainerActionsTopLeft.Panel1.ResumeLayout(False)
        Me.SplitContainerActionsTopLeft.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerActionsTopLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerActionsTopLeft.ResumeLayout(False)
        Me.PanelOp1Source.ResumeLayout(False)
        Me.PanelOp1Source.PerformLayout()
        Me.PanelOp1Volume.ResumeLayout(False)
        Me.PanelOp1Volume.PerformLayout()
        CType(Me.numActionVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelOp1OtherActions.ResumeLayout(False)
        Me.PanelOp1OtherActions.PerformLayout()
        Me.PanelOp1Command.ResumeLayout(False)
        Me.PanelOp1Command.PerformLayout()
        Me.PanelRS485_port.ResumeLayout(False)
        Me.PanelRS485_port.PerformLayout()
        Me.PanelUDP_Params.ResumeLayout(False)
        Me.PanelUDP_Params.PerformLayout()
        CType(Me.numPortUDP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelOp1PlayMsg.ResumeLayout(False)
        Me.PanelOp1PlayMsg.PerformLayout()
        CType(Me.numMsgRepetitions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelOp1None.ResumeLayout(False)
        Me.PanelOp1None.PerformLayout()
        Me.panelOp1Delay.ResumeLayout(False)
        Me.panelOp1Delay.PerformLayout()
        CType(Me.numDelaySec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDelayMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDelayHour, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelOp1Boolean.ResumeLayout(False)
        Me.PanelOp1Boolean.PerformLayout()
        Me.PanelOp2Dest.ResumeLayout(False)
        Me.PanelOp2Dest.PerformLayout()
        Me.PanelOp2None.ResumeLayout(False)
        Me.PanelOp2None.PerformLayout()
        Me.PanelOp2Command.ResumeLayout(False)
        Me.PanelOp2Command.PerformLayout()
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.PerformLayout()
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer6.ResumeLayout(False)
        CType(Me.datagridActions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageEvents.ResumeLayout(False)
        Me.SplitContainerEventsTab.Panel1.ResumeLayout(False)
        Me.SplitContainerEventsTab.Panel1.PerformLayout()
        Me.SplitContainerEventsTab.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerEventsTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerEventsTab.ResumeLayout(False)
        CType(Me.numEventSeqRepetitions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuActionList.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.numEventTimeoutSec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numEventTimeoutMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numEventPrio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel1.PerformLayout()
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.datagridEvents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
