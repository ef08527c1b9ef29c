<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConstValue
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConstValue))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtThreshold2 = New DevExpress.XtraEditors.TextEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtNoProjectKNN = New DevExpress.XtraEditors.TextEdit
        Me.txtThreshold1 = New DevExpress.XtraEditors.TextEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton
        Me.ep = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtThreshold2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNoProjectKNN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtThreshold1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtThreshold2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtNoProjectKNN)
        Me.GroupBox1.Controls.Add(Me.txtThreshold1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(2, -3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(286, 119)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtThreshold2
        '
        Me.txtThreshold2.Location = New System.Drawing.Point(219, 79)
        Me.txtThreshold2.Name = "txtThreshold2"
        Me.txtThreshold2.Properties.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.txtThreshold2.Properties.Appearance.Options.UseBackColor = True
        Me.txtThreshold2.Properties.Appearance.Options.UseTextOptions = True
        Me.txtThreshold2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtThreshold2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtThreshold2.Size = New System.Drawing.Size(49, 20)
        Me.txtThreshold2.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Threshold for Euclidean distance method"
        '
        'txtNoProjectKNN
        '
        Me.txtNoProjectKNN.Location = New System.Drawing.Point(219, 21)
        Me.txtNoProjectKNN.Name = "txtNoProjectKNN"
        Me.txtNoProjectKNN.Properties.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.txtNoProjectKNN.Properties.Appearance.Options.UseBackColor = True
        Me.txtNoProjectKNN.Properties.Appearance.Options.UseTextOptions = True
        Me.txtNoProjectKNN.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtNoProjectKNN.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNoProjectKNN.Size = New System.Drawing.Size(49, 20)
        Me.txtNoProjectKNN.TabIndex = 0
        '
        'txtThreshold1
        '
        Me.txtThreshold1.Location = New System.Drawing.Point(219, 50)
        Me.txtThreshold1.Name = "txtThreshold1"
        Me.txtThreshold1.Properties.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.txtThreshold1.Properties.Appearance.Options.UseBackColor = True
        Me.txtThreshold1.Properties.Appearance.Options.UseTextOptions = True
        Me.txtThreshold1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtThreshold1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtThreshold1.Size = New System.Drawing.Size(49, 20)
        Me.txtThreshold1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(196, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Threshold for similarity of feature method"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Number of similar projects"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(201, 122)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(87, 24)
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.Text = "&Close"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(109, 122)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(87, 24)
        Me.cmdSave.TabIndex = 3
        Me.cmdSave.Text = "&Save"
        '
        'ep
        '
        Me.ep.ContainerControl = Me
        '
        'frmConstValue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(293, 152)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmConstValue"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmConstValue"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtThreshold2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNoProjectKNN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtThreshold1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtThreshold1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNoProjectKNN As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtThreshold2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
