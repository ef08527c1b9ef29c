<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCostDrivers_1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCostDrivers_1))
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtDriverRange = New DevExpress.XtraEditors.TextEdit
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDriverWeight = New DevExpress.XtraEditors.TextEdit
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDescription = New DevExpress.XtraEditors.TextEdit
        Me.txtDriverName = New DevExpress.XtraEditors.TextEdit
        Me.txtDriverID = New DevExpress.XtraEditors.TextEdit
        Me.cboACTFLG = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ep = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtDriverRange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDriverWeight.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDriverName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDriverID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboACTFLG.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(303, 186)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(87, 24)
        Me.cmdClose.TabIndex = 12
        Me.cmdClose.Text = "&Close"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(211, 185)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(87, 24)
        Me.cmdSave.TabIndex = 11
        Me.cmdSave.Text = "&Save"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtDriverRange)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtDriverWeight)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtDescription)
        Me.GroupBox1.Controls.Add(Me.txtDriverName)
        Me.GroupBox1.Controls.Add(Me.txtDriverID)
        Me.GroupBox1.Controls.Add(Me.cboACTFLG)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(4, -2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(386, 178)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'txtDriverRange
        '
        Me.txtDriverRange.Location = New System.Drawing.Point(116, 145)
        Me.txtDriverRange.Name = "txtDriverRange"
        Me.txtDriverRange.Properties.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.txtDriverRange.Properties.Appearance.Options.UseBackColor = True
        Me.txtDriverRange.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDriverRange.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDriverRange.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDriverRange.Size = New System.Drawing.Size(118, 20)
        Me.txtDriverRange.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 151)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Driver range"
        '
        'txtDriverWeight
        '
        Me.txtDriverWeight.Location = New System.Drawing.Point(116, 119)
        Me.txtDriverWeight.Name = "txtDriverWeight"
        Me.txtDriverWeight.Properties.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.txtDriverWeight.Properties.Appearance.Options.UseBackColor = True
        Me.txtDriverWeight.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDriverWeight.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDriverWeight.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDriverWeight.Size = New System.Drawing.Size(118, 20)
        Me.txtDriverWeight.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 125)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Driver weight"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(116, 94)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtDescription.Properties.Appearance.Options.UseBackColor = True
        Me.txtDescription.Size = New System.Drawing.Size(250, 20)
        Me.txtDescription.TabIndex = 15
        '
        'txtDriverName
        '
        Me.txtDriverName.Location = New System.Drawing.Point(116, 69)
        Me.txtDriverName.Name = "txtDriverName"
        Me.txtDriverName.Properties.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.txtDriverName.Properties.Appearance.Options.UseBackColor = True
        Me.txtDriverName.Size = New System.Drawing.Size(250, 20)
        Me.txtDriverName.TabIndex = 14
        '
        'txtDriverID
        '
        Me.txtDriverID.Location = New System.Drawing.Point(116, 44)
        Me.txtDriverID.Name = "txtDriverID"
        Me.txtDriverID.Properties.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.txtDriverID.Properties.Appearance.Options.UseBackColor = True
        Me.txtDriverID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDriverID.Size = New System.Drawing.Size(250, 20)
        Me.txtDriverID.TabIndex = 13
        '
        'cboACTFLG
        '
        Me.cboACTFLG.Location = New System.Drawing.Point(117, 19)
        Me.cboACTFLG.Name = "cboACTFLG"
        Me.cboACTFLG.Properties.Appearance.BackColor = System.Drawing.Color.Lime
        Me.cboACTFLG.Properties.Appearance.Options.UseBackColor = True
        Me.cboACTFLG.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.cboACTFLG.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboACTFLG.Properties.Items.AddRange(New Object() {"A", "D"})
        Me.cboACTFLG.Size = New System.Drawing.Size(117, 20)
        Me.cboACTFLG.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Description"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Driver name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Driver ID"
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
        'frmCostDrivers_1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(393, 219)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCostDrivers_1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmCostDrivers_1"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtDriverRange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDriverWeight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDriverName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDriverID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboACTFLG.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDescription As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDriverName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDriverID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cboACTFLG As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtDriverWeight As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDriverRange As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
