<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddFunc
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
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtMenuName = New DevExpress.XtraEditors.TextEdit
        Me.txtMenuID = New DevExpress.XtraEditors.TextEdit
        Me.cboSWP_Code = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cboACTFLG = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ep = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtMenuName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMenuID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSWP_Code.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboACTFLG.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(303, 136)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(87, 24)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Text = "&Close"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(211, 136)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(87, 24)
        Me.cmdSave.TabIndex = 5
        Me.cmdSave.Text = "&Save"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtMenuName)
        Me.GroupBox1.Controls.Add(Me.txtMenuID)
        Me.GroupBox1.Controls.Add(Me.cboSWP_Code)
        Me.GroupBox1.Controls.Add(Me.cboACTFLG)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(4, -2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(386, 128)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtMenuName
        '
        Me.txtMenuName.Location = New System.Drawing.Point(116, 94)
        Me.txtMenuName.Name = "txtMenuName"
        Me.txtMenuName.Properties.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.txtMenuName.Properties.Appearance.Options.UseBackColor = True
        Me.txtMenuName.Size = New System.Drawing.Size(250, 20)
        Me.txtMenuName.TabIndex = 4
        '
        'txtMenuID
        '
        Me.txtMenuID.Location = New System.Drawing.Point(116, 69)
        Me.txtMenuID.Name = "txtMenuID"
        Me.txtMenuID.Properties.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.txtMenuID.Properties.Appearance.Options.UseBackColor = True
        Me.txtMenuID.Size = New System.Drawing.Size(250, 20)
        Me.txtMenuID.TabIndex = 3
        '
        'cboSWP_Code
        '
        Me.cboSWP_Code.Location = New System.Drawing.Point(116, 44)
        Me.cboSWP_Code.Name = "cboSWP_Code"
        Me.cboSWP_Code.Properties.Appearance.BackColor = System.Drawing.Color.Lime
        Me.cboSWP_Code.Properties.Appearance.Options.UseBackColor = True
        Me.cboSWP_Code.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.cboSWP_Code.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSWP_Code.Size = New System.Drawing.Size(117, 20)
        Me.cboSWP_Code.TabIndex = 2
        '
        'cboACTFLG
        '
        Me.cboACTFLG.Location = New System.Drawing.Point(116, 19)
        Me.cboACTFLG.Name = "cboACTFLG"
        Me.cboACTFLG.Properties.Appearance.BackColor = System.Drawing.Color.Lime
        Me.cboACTFLG.Properties.Appearance.Options.UseBackColor = True
        Me.cboACTFLG.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.cboACTFLG.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboACTFLG.Properties.Items.AddRange(New Object() {"A", "D"})
        Me.cboACTFLG.Size = New System.Drawing.Size(117, 20)
        Me.cboACTFLG.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Function name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Function ID"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "System"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "ACTFLG"
        '
        'ep
        '
        Me.ep.ContainerControl = Me
        '
        'frmAddFunc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(393, 169)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddFunc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmAddFunc"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtMenuName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMenuID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSWP_Code.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboACTFLG.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMenuName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtMenuID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cboSWP_Code As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboACTFLG As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider
End Class
