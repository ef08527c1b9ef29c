<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChangeCondition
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChangeCondition))
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.chkInputProject = New DevExpress.XtraEditors.CheckEdit
        Me.chkChangeCostDriver = New DevExpress.XtraEditors.CheckEdit
        Me.chkChangeThreshold = New DevExpress.XtraEditors.CheckEdit
        Me.chkChangeConstant = New DevExpress.XtraEditors.CheckEdit
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkInputProject.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkChangeCostDriver.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkChangeThreshold.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkChangeConstant.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(265, 158)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(87, 24)
        Me.cmdClose.TabIndex = 7
        Me.cmdClose.Text = "&Close"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(174, 158)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(87, 24)
        Me.cmdSave.TabIndex = 6
        Me.cmdSave.Text = "&Open"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.chkInputProject)
        Me.GroupBox1.Controls.Add(Me.chkChangeCostDriver)
        Me.GroupBox1.Controls.Add(Me.chkChangeThreshold)
        Me.GroupBox1.Controls.Add(Me.chkChangeConstant)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(348, 145)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Which estimated condition do you want to change?"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(264, 54)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(54, 56)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'chkInputProject
        '
        Me.chkInputProject.Location = New System.Drawing.Point(16, 111)
        Me.chkInputProject.Name = "chkInputProject"
        Me.chkInputProject.Properties.Caption = "Modify project values"
        Me.chkInputProject.Size = New System.Drawing.Size(160, 19)
        Me.chkInputProject.TabIndex = 3
        '
        'chkChangeCostDriver
        '
        Me.chkChangeCostDriver.Location = New System.Drawing.Point(16, 83)
        Me.chkChangeCostDriver.Name = "chkChangeCostDriver"
        Me.chkChangeCostDriver.Properties.Caption = "Modify cost driver values"
        Me.chkChangeCostDriver.Size = New System.Drawing.Size(160, 19)
        Me.chkChangeCostDriver.TabIndex = 2
        '
        'chkChangeThreshold
        '
        Me.chkChangeThreshold.Location = New System.Drawing.Point(16, 54)
        Me.chkChangeThreshold.Name = "chkChangeThreshold"
        Me.chkChangeThreshold.Properties.Caption = "Modify threshold for simalar calculation"
        Me.chkChangeThreshold.Size = New System.Drawing.Size(227, 19)
        Me.chkChangeThreshold.TabIndex = 1
        '
        'chkChangeConstant
        '
        Me.chkChangeConstant.Location = New System.Drawing.Point(16, 24)
        Me.chkChangeConstant.Name = "chkChangeConstant"
        Me.chkChangeConstant.Properties.Caption = "Modify KNN parameter "
        Me.chkChangeConstant.Size = New System.Drawing.Size(160, 19)
        Me.chkChangeConstant.TabIndex = 0
        '
        'frmChangeCondition
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 189)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmChangeCondition"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmChangeCondition"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkInputProject.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkChangeCostDriver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkChangeThreshold.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkChangeConstant.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkChangeConstant As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkInputProject As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkChangeCostDriver As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkChangeThreshold As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
