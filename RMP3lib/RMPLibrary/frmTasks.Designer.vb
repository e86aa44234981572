Option Strict On
Option Explicit On

Namespace RMPLibrary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTasks
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmd_change As System.Windows.Forms.Button
	Public WithEvents cmd_delete As System.Windows.Forms.Button
	Public WithEvents cmd_add As System.Windows.Forms.Button
	Public WithEvents cmd_print As System.Windows.Forms.Button
	Public WithEvents Cmd_exit As System.Windows.Forms.Button
	Public WithEvents lst_tasks As System.Windows.Forms.ListBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTasks))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_change = New System.Windows.Forms.Button
        Me.cmd_delete = New System.Windows.Forms.Button
        Me.cmd_add = New System.Windows.Forms.Button
        Me.cmd_print = New System.Windows.Forms.Button
        Me.Cmd_exit = New System.Windows.Forms.Button
        Me.lst_tasks = New System.Windows.Forms.ListBox
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.SuspendLayout()
        '
        'cmd_change
        '
        Me.cmd_change.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_change.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_change.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_change.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_change.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_change.Location = New System.Drawing.Point(339, 277)
        Me.cmd_change.Name = "cmd_change"
        Me.cmd_change.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_change.Size = New System.Drawing.Size(77, 46)
        Me.cmd_change.TabIndex = 3
        Me.cmd_change.TabStop = False
        Me.cmd_change.Text = "&Change Task"
        Me.cmd_change.UseVisualStyleBackColor = True
        '
        'cmd_delete
        '
        Me.cmd_delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_delete.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_delete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_delete.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_delete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_delete.Location = New System.Drawing.Point(246, 277)
        Me.cmd_delete.Name = "cmd_delete"
        Me.cmd_delete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_delete.Size = New System.Drawing.Size(81, 46)
        Me.cmd_delete.TabIndex = 2
        Me.cmd_delete.TabStop = False
        Me.cmd_delete.Text = "Delete Task"
        Me.cmd_delete.UseVisualStyleBackColor = True
        '
        'cmd_add
        '
        Me.cmd_add.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_add.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_add.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_add.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_add.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_add.Location = New System.Drawing.Point(425, 277)
        Me.cmd_add.Name = "cmd_add"
        Me.cmd_add.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_add.Size = New System.Drawing.Size(65, 46)
        Me.cmd_add.TabIndex = 4
        Me.cmd_add.TabStop = False
        Me.cmd_add.Text = "&Add Task"
        Me.cmd_add.UseVisualStyleBackColor = True
        '
        'cmd_print
        '
        Me.cmd_print.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_print.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_print.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_print.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_print.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_print.Location = New System.Drawing.Point(87, 277)
        Me.cmd_print.Name = "cmd_print"
        Me.cmd_print.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_print.Size = New System.Drawing.Size(75, 46)
        Me.cmd_print.TabIndex = 1
        Me.cmd_print.TabStop = False
        Me.cmd_print.Text = "&Print list"
        Me.cmd_print.UseVisualStyleBackColor = True
        '
        'Cmd_exit
        '
        Me.Cmd_exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Cmd_exit.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_exit.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_exit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cmd_exit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd_exit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_exit.Location = New System.Drawing.Point(12, 277)
        Me.Cmd_exit.Name = "Cmd_exit"
        Me.Cmd_exit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_exit.Size = New System.Drawing.Size(57, 46)
        Me.Cmd_exit.TabIndex = 0
        Me.Cmd_exit.TabStop = False
        Me.Cmd_exit.Text = "&Exit"
        Me.Cmd_exit.UseVisualStyleBackColor = True
        '
        'lst_tasks
        '
        Me.lst_tasks.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lst_tasks.BackColor = System.Drawing.SystemColors.Window
        Me.lst_tasks.Cursor = System.Windows.Forms.Cursors.Default
        Me.lst_tasks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lst_tasks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lst_tasks.ItemHeight = 16
        Me.lst_tasks.Location = New System.Drawing.Point(7, 10)
        Me.lst_tasks.Name = "lst_tasks"
        Me.lst_tasks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lst_tasks.Size = New System.Drawing.Size(486, 244)
        Me.lst_tasks.Sorted = True
        Me.lst_tasks.TabIndex = 5
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmTasks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Cmd_exit
        Me.ClientSize = New System.Drawing.Size(501, 335)
        Me.Controls.Add(Me.cmd_change)
        Me.Controls.Add(Me.cmd_delete)
        Me.Controls.Add(Me.cmd_add)
        Me.Controls.Add(Me.cmd_print)
        Me.Controls.Add(Me.Cmd_exit)
        Me.Controls.Add(Me.lst_tasks)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(82, 103)
        Me.MinimumSize = New System.Drawing.Size(442, 349)
        Me.Name = "frmTasks"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Task List"
        Me.ResumeLayout(False)

    End Sub
#End Region 
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
End Class
End Namespace
