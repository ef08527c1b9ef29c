<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMDI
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuData = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuProjects = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCostDrivers = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConstValue = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuChangeCondition = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEstimate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFind = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSystem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFunction = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUser = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAssignFunc = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAssignUser = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuData, Me.mnuEstimate, Me.mnuSystem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(800, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "E&xit"
        '
        'mnuData
        '
        Me.mnuData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProjects, Me.mnuCostDrivers, Me.mnuConstValue, Me.mnuChangeCondition})
        Me.mnuData.Name = "mnuData"
        Me.mnuData.Text = "&Data"
        '
        'mnuProjects
        '
        Me.mnuProjects.Name = "mnuProjects"
        Me.mnuProjects.Text = "&Projects"
        '
        'mnuCostDrivers
        '
        Me.mnuCostDrivers.Name = "mnuCostDrivers"
        Me.mnuCostDrivers.Text = "&Cost drivers"
        '
        'mnuConstValue
        '
        Me.mnuConstValue.Name = "mnuConstValue"
        Me.mnuConstValue.Text = "C&onstants"
        '
        'mnuChangeCondition
        '
        Me.mnuChangeCondition.Name = "mnuChangeCondition"
        Me.mnuChangeCondition.Text = "C&hange conditions"
        '
        'mnuEstimate
        '
        Me.mnuEstimate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFind, Me.mnuReport})
        Me.mnuEstimate.Name = "mnuEstimate"
        Me.mnuEstimate.Text = "&Estimate"
        '
        'mnuFind
        '
        Me.mnuFind.Name = "mnuFind"
        Me.mnuFind.Text = "&Find projects"
        '
        'mnuReport
        '
        Me.mnuReport.Name = "mnuReport"
        Me.mnuReport.Text = "&Report of projects"
        '
        'mnuSystem
        '
        Me.mnuSystem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFunction, Me.mnuUser, Me.mnuAssignFunc, Me.mnuAssignUser})
        Me.mnuSystem.Name = "mnuSystem"
        Me.mnuSystem.Text = "&System"
        '
        'mnuFunction
        '
        Me.mnuFunction.Name = "mnuFunction"
        Me.mnuFunction.Text = "&Functions"
        '
        'mnuUser
        '
        Me.mnuUser.Name = "mnuUser"
        Me.mnuUser.Text = "&Users"
        '
        'mnuAssignFunc
        '
        Me.mnuAssignFunc.Name = "mnuAssignFunc"
        Me.mnuAssignFunc.Text = "&Assign functions to a user"
        '
        'mnuAssignUser
        '
        Me.mnuAssignUser.Name = "mnuAssignUser"
        Me.mnuAssignUser.Text = "Assign users &to a function"
        '
        'frmMDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 680)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMDI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PC-PACK-CES"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjects As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCostDrivers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConstValue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChangeCondition As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEstimate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSystem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFunction As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAssignFunc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAssignUser As System.Windows.Forms.ToolStripMenuItem
End Class
