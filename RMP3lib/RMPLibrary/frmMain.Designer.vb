Namespace RMPLibrary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.tlbMain = New System.Windows.Forms.ToolStrip
        Me.tbAdd = New System.Windows.Forms.ToolStripButton
        Me.tbEdit = New System.Windows.Forms.ToolStripButton
        Me.tbDelete = New System.Windows.Forms.ToolStripButton
        Me.tbPush = New System.Windows.Forms.ToolStripButton
        Me.tbTasks = New System.Windows.Forms.ToolStripButton
        Me.tbOptions = New System.Windows.Forms.ToolStripButton
        Me.tbRefresh = New System.Windows.Forms.ToolStripButton
        Me.tbRestore = New System.Windows.Forms.ToolStripButton
        Me.tbUpdate = New System.Windows.Forms.ToolStripButton
        Me.tbBeta = New System.Windows.Forms.ToolStripButton
        Me.tbExit = New System.Windows.Forms.ToolStripButton
        Me.lvEvents = New System.Windows.Forms.ListView
        Me.colDueDate = New System.Windows.Forms.ColumnHeader
        Me.colDaysLeft = New System.Windows.Forms.ColumnHeader
        Me.colDesc = New System.Windows.Forms.ColumnHeader
        Me.colCategory = New System.Windows.Forms.ColumnHeader
        Me.stsMain = New System.Windows.Forms.StatusStrip
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.tmrRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.niTray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.tlbMain.SuspendLayout()
        Me.stsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlbMain
        '
        Me.tlbMain.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tlbMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbAdd, Me.tbEdit, Me.tbDelete, Me.tbPush, Me.tbTasks, Me.tbOptions, Me.tbRefresh, Me.tbRestore, Me.tbUpdate, Me.tbBeta, Me.tbExit})
        Me.tlbMain.Name = "tlbMain"
        '
        'tbAdd
        '
        Me.tbAdd.Image = My.Resources.RMP_Add
        Me.tbAdd.Name = "tbAdd"
        Me.tbAdd.Text = "Add"
        Me.tbAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tbEdit
        '
        Me.tbEdit.Image = My.Resources.RMP_Edit
        Me.tbEdit.Name = "tbEdit"
        Me.tbEdit.Text = "Edit"
        Me.tbEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tbDelete
        '
        Me.tbDelete.Image = My.Resources.RMP_Del
        Me.tbDelete.Name = "tbDelete"
        Me.tbDelete.Text = "Delete"
        Me.tbDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tbPush
        '
        Me.tbPush.Image = My.Resources.RMP_Push
        Me.tbPush.Name = "tbPush"
        Me.tbPush.Text = "Push"
        Me.tbPush.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tbTasks
        '
        Me.tbTasks.Image = My.Resources.RMP_Tasks
        Me.tbTasks.Name = "tbTasks"
        Me.tbTasks.Text = "Tasks"
        Me.tbTasks.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tbOptions
        '
        Me.tbOptions.Image = My.Resources.RMP_Settings
        Me.tbOptions.Name = "tbOptions"
        Me.tbOptions.Text = "Options"
        Me.tbOptions.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tbRefresh
        '
        Me.tbRefresh.Image = My.Resources.RMP_Refresh
        Me.tbRefresh.Name = "tbRefresh"
        Me.tbRefresh.Text = "Refresh"
        Me.tbRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tbRestore
        '
        Me.tbRestore.Name = "tbRestore"
        Me.tbRestore.Text = "Restore backup"
        '
        'tbUpdate
        '
        Me.tbUpdate.Name = "tbUpdate"
        Me.tbUpdate.Text = "Check for update"
        '
        'tbBeta
        '
        Me.tbBeta.Name = "tbBeta"
        Me.tbBeta.Text = "Check for beta"
        '
        'tbExit
        '
        Me.tbExit.Image = My.Resources.RMP_Exit
        Me.tbExit.Name = "tbExit"
        Me.tbExit.Text = "Exit"
        Me.tbExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'lvEvents
        '
        Me.lvEvents.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDueDate, Me.colDaysLeft, Me.colDesc, Me.colCategory})
        Me.lvEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvEvents.FullRowSelect = True
        Me.lvEvents.HideSelection = False
        Me.lvEvents.MultiSelect = False
        Me.lvEvents.Name = "lvEvents"
        Me.lvEvents.View = System.Windows.Forms.View.Details
        '
        'colDueDate
        '
        Me.colDueDate.Text = "Due date"
        Me.colDueDate.Width = 100
        '
        'colDaysLeft
        '
        Me.colDaysLeft.Text = "Days left"
        Me.colDaysLeft.Width = 70
        '
        'colDesc
        '
        Me.colDesc.Text = "Description"
        Me.colDesc.Width = 380
        '
        'colCategory
        '
        Me.colCategory.Text = "Category"
        Me.colCategory.Width = 120
        '
        'stsMain
        '
        Me.stsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus})
        Me.stsMain.Name = "stsMain"
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Spring = True
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tmrRefresh
        '
        Me.tmrRefresh.Enabled = True
        Me.tmrRefresh.Interval = 20000
        '
        'niTray
        '
        Me.niTray.Icon = My.Resources.RMP_Main_ICO
        Me.niTray.Text = "Reminders"
        Me.niTray.Visible = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 420)
        Me.Controls.Add(Me.lvEvents)
        Me.Controls.Add(Me.stsMain)
        Me.Controls.Add(Me.tlbMain)
        Me.Name = "frmMain"
        Me.tlbMain.ResumeLayout(False)
        Me.tlbMain.PerformLayout()
        Me.stsMain.ResumeLayout(False)
        Me.stsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents tlbMain As System.Windows.Forms.ToolStrip
    Public WithEvents tbAdd As System.Windows.Forms.ToolStripButton
    Public WithEvents tbEdit As System.Windows.Forms.ToolStripButton
    Public WithEvents tbDelete As System.Windows.Forms.ToolStripButton
    Public WithEvents tbPush As System.Windows.Forms.ToolStripButton
    Public WithEvents tbTasks As System.Windows.Forms.ToolStripButton
    Public WithEvents tbOptions As System.Windows.Forms.ToolStripButton
    Public WithEvents tbRefresh As System.Windows.Forms.ToolStripButton
    Public WithEvents tbRestore As System.Windows.Forms.ToolStripButton
    Public WithEvents tbUpdate As System.Windows.Forms.ToolStripButton
    Public WithEvents tbBeta As System.Windows.Forms.ToolStripButton
    Public WithEvents tbExit As System.Windows.Forms.ToolStripButton
    Public WithEvents lvEvents As System.Windows.Forms.ListView
    Public WithEvents colDueDate As System.Windows.Forms.ColumnHeader
    Public WithEvents colDaysLeft As System.Windows.Forms.ColumnHeader
    Public WithEvents colDesc As System.Windows.Forms.ColumnHeader
    Public WithEvents colCategory As System.Windows.Forms.ColumnHeader
    Public WithEvents stsMain As System.Windows.Forms.StatusStrip
    Public WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents tmrRefresh As System.Windows.Forms.Timer
    Public WithEvents niTray As System.Windows.Forms.NotifyIcon

End Class
End Namespace
