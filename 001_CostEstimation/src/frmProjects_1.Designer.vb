<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProjects_1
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtProjectName = New DevExpress.XtraEditors.TextEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtProjectDesc = New DevExpress.XtraEditors.TextEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboPTYP = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtNDEV = New DevExpress.XtraEditors.TextEdit
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtFrom = New DevExpress.XtraEditors.DateEdit
        Me.Label6 = New System.Windows.Forms.Label
        Me.dtTo = New DevExpress.XtraEditors.DateEdit
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtWRK_HOUR = New DevExpress.XtraEditors.TextEdit
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtAMOUNT = New DevExpress.XtraEditors.TextEdit
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtAEXP = New DevExpress.XtraEditors.TextEdit
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtPEXP = New DevExpress.XtraEditors.TextEdit
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtLTEXP = New DevExpress.XtraEditors.TextEdit
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtACAP = New DevExpress.XtraEditors.TextEdit
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtPCAP = New DevExpress.XtraEditors.TextEdit
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtPCON = New DevExpress.XtraEditors.TextEdit
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtTOOL = New DevExpress.XtraEditors.TextEdit
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtPARTNER = New DevExpress.XtraEditors.TextEdit
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtSOFT_RELY = New DevExpress.XtraEditors.TextEdit
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtDOCU = New DevExpress.XtraEditors.TextEdit
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtSCRS = New DevExpress.XtraEditors.TextEdit
        Me.txtSCRM = New DevExpress.XtraEditors.TextEdit
        Me.txtSCRC = New DevExpress.XtraEditors.TextEdit
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtFUNCS = New DevExpress.XtraEditors.TextEdit
        Me.txtFUNCM = New DevExpress.XtraEditors.TextEdit
        Me.txtFUNCC = New DevExpress.XtraEditors.TextEdit
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtRPTS = New DevExpress.XtraEditors.TextEdit
        Me.txtRPTM = New DevExpress.XtraEditors.TextEdit
        Me.txtRPTC = New DevExpress.XtraEditors.TextEdit
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtTBLS = New DevExpress.XtraEditors.TextEdit
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtFLDS = New DevExpress.XtraEditors.TextEdit
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.ep = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.txtProjectName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProjectDesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPTYP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNDEV.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWRK_HOUR.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAMOUNT.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAEXP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPEXP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLTEXP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtACAP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPCAP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPCON.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTOOL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPARTNER.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSOFT_RELY.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDOCU.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSCRS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSCRM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSCRC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFUNCS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFUNCM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFUNCC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRPTS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRPTM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRPTC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTBLS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFLDS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtProjectName)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtProjectDesc)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cboPTYP)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtNDEV)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.dtFrom)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.dtTo)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtWRK_HOUR)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtAMOUNT)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(632, 152)
        Me.GroupBox1.TabIndex = 56
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Project"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtAEXP)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtPEXP)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtLTEXP)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.txtACAP)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.txtPCAP)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.txtPCON)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.txtTOOL)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.txtPARTNER)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.txtSOFT_RELY)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.txtDOCU)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 160)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(310, 280)
        Me.GroupBox2.TabIndex = 57
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Cost drivers (1 to 5)"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.txtSCRS)
        Me.GroupBox3.Controls.Add(Me.txtSCRM)
        Me.GroupBox3.Controls.Add(Me.txtSCRC)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.txtFUNCS)
        Me.GroupBox3.Controls.Add(Me.txtFUNCM)
        Me.GroupBox3.Controls.Add(Me.txtFUNCC)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.txtRPTS)
        Me.GroupBox3.Controls.Add(Me.txtRPTM)
        Me.GroupBox3.Controls.Add(Me.txtRPTC)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.txtTBLS)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.txtFLDS)
        Me.GroupBox3.Location = New System.Drawing.Point(320, 160)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(316, 280)
        Me.GroupBox3.TabIndex = 58
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Size"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Project name"
        '
        'txtProjectName
        '
        Me.txtProjectName.Location = New System.Drawing.Point(110, 20)
        Me.txtProjectName.Name = "txtProjectName"
        Me.txtProjectName.Properties.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.txtProjectName.Properties.Appearance.Options.UseBackColor = True
        Me.txtProjectName.Size = New System.Drawing.Size(510, 20)
        Me.txtProjectName.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Description"
        '
        'txtProjectDesc
        '
        Me.txtProjectDesc.Location = New System.Drawing.Point(110, 45)
        Me.txtProjectDesc.Name = "txtProjectDesc"
        Me.txtProjectDesc.Size = New System.Drawing.Size(510, 20)
        Me.txtProjectDesc.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Project type"
        '
        'cboPTYP
        '
        Me.cboPTYP.Location = New System.Drawing.Point(110, 70)
        Me.cboPTYP.Name = "cboPTYP"
        Me.cboPTYP.Properties.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.cboPTYP.Properties.Appearance.Options.UseBackColor = True
        Me.cboPTYP.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.cboPTYP.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboPTYP.Properties.Items.AddRange(New Object() {"Create new system", "Custermize system"})
        Me.cboPTYP.Size = New System.Drawing.Size(160, 20)
        Me.cboPTYP.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(330, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Developers"
        '
        'txtNDEV
        '
        Me.txtNDEV.Location = New System.Drawing.Point(430, 70)
        Me.txtNDEV.Name = "txtNDEV"
        Me.txtNDEV.Properties.Appearance.Options.UseTextOptions = True
        Me.txtNDEV.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtNDEV.Size = New System.Drawing.Size(110, 20)
        Me.txtNDEV.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 98)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Start date"
        '
        'dtFrom
        '
        Me.dtFrom.Location = New System.Drawing.Point(110, 95)
        Me.dtFrom.Name = "dtFrom"
        Me.dtFrom.Size = New System.Drawing.Size(160, 20)
        Me.dtFrom.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(330, 98)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "End date"
        '
        'dtTo
        '
        Me.dtTo.Location = New System.Drawing.Point(430, 95)
        Me.dtTo.Name = "dtTo"
        Me.dtTo.Size = New System.Drawing.Size(110, 20)
        Me.dtTo.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 123)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Working hours"
        '
        'txtWRK_HOUR
        '
        Me.txtWRK_HOUR.Location = New System.Drawing.Point(110, 120)
        Me.txtWRK_HOUR.Name = "txtWRK_HOUR"
        Me.txtWRK_HOUR.Properties.Appearance.Options.UseTextOptions = True
        Me.txtWRK_HOUR.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtWRK_HOUR.Size = New System.Drawing.Size(160, 20)
        Me.txtWRK_HOUR.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(330, 123)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Amount"
        '
        'txtAMOUNT
        '
        Me.txtAMOUNT.Location = New System.Drawing.Point(430, 120)
        Me.txtAMOUNT.Name = "txtAMOUNT"
        Me.txtAMOUNT.Properties.Appearance.Options.UseTextOptions = True
        Me.txtAMOUNT.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtAMOUNT.Size = New System.Drawing.Size(110, 20)
        Me.txtAMOUNT.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Application experience"
        '
        'txtAEXP
        '
        Me.txtAEXP.Location = New System.Drawing.Point(220, 20)
        Me.txtAEXP.Name = "txtAEXP"
        Me.txtAEXP.Properties.Appearance.Options.UseTextOptions = True
        Me.txtAEXP.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtAEXP.Size = New System.Drawing.Size(75, 20)
        Me.txtAEXP.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Platform experience"
        '
        'txtPEXP
        '
        Me.txtPEXP.Location = New System.Drawing.Point(220, 45)
        Me.txtPEXP.Name = "txtPEXP"
        Me.txtPEXP.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPEXP.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtPEXP.Size = New System.Drawing.Size(75, 20)
        Me.txtPEXP.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 73)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Language and tool experience"
        '
        'txtLTEXP
        '
        Me.txtLTEXP.Location = New System.Drawing.Point(220, 70)
        Me.txtLTEXP.Name = "txtLTEXP"
        Me.txtLTEXP.Properties.Appearance.Options.UseTextOptions = True
        Me.txtLTEXP.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtLTEXP.Size = New System.Drawing.Size(75, 20)
        Me.txtLTEXP.TabIndex = 22
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 98)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Analyst capability"
        '
        'txtACAP
        '
        Me.txtACAP.Location = New System.Drawing.Point(220, 95)
        Me.txtACAP.Name = "txtACAP"
        Me.txtACAP.Properties.Appearance.Options.UseTextOptions = True
        Me.txtACAP.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtACAP.Size = New System.Drawing.Size(75, 20)
        Me.txtACAP.TabIndex = 24
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 123)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "Programmer capability"
        '
        'txtPCAP
        '
        Me.txtPCAP.Location = New System.Drawing.Point(220, 120)
        Me.txtPCAP.Name = "txtPCAP"
        Me.txtPCAP.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPCAP.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtPCAP.Size = New System.Drawing.Size(75, 20)
        Me.txtPCAP.TabIndex = 26
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 148)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "Personnel continuity"
        '
        'txtPCON
        '
        Me.txtPCON.Location = New System.Drawing.Point(220, 145)
        Me.txtPCON.Name = "txtPCON"
        Me.txtPCON.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPCON.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtPCON.Size = New System.Drawing.Size(75, 20)
        Me.txtPCON.TabIndex = 28
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 173)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "Use of software tools"
        '
        'txtTOOL
        '
        Me.txtTOOL.Location = New System.Drawing.Point(220, 170)
        Me.txtTOOL.Name = "txtTOOL"
        Me.txtTOOL.Properties.Appearance.Options.UseTextOptions = True
        Me.txtTOOL.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtTOOL.Size = New System.Drawing.Size(75, 20)
        Me.txtTOOL.TabIndex = 30
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 198)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "Partner cooperation"
        '
        'txtPARTNER
        '
        Me.txtPARTNER.Location = New System.Drawing.Point(220, 195)
        Me.txtPARTNER.Name = "txtPARTNER"
        Me.txtPARTNER.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPARTNER.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtPARTNER.Size = New System.Drawing.Size(75, 20)
        Me.txtPARTNER.TabIndex = 32
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 223)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "Required software reliability"
        '
        'txtSOFT_RELY
        '
        Me.txtSOFT_RELY.Location = New System.Drawing.Point(220, 220)
        Me.txtSOFT_RELY.Name = "txtSOFT_RELY"
        Me.txtSOFT_RELY.Properties.Appearance.Options.UseTextOptions = True
        Me.txtSOFT_RELY.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtSOFT_RELY.Size = New System.Drawing.Size(75, 20)
        Me.txtSOFT_RELY.TabIndex = 34
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 248)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 35
        Me.Label18.Text = "Documentation"
        '
        'txtDOCU
        '
        Me.txtDOCU.Location = New System.Drawing.Point(220, 245)
        Me.txtDOCU.Name = "txtDOCU"
        Me.txtDOCU.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDOCU.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDOCU.Size = New System.Drawing.Size(75, 20)
        Me.txtDOCU.TabIndex = 36
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(110, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 37
        Me.Label19.Text = "Simple"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(175, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 38
        Me.Label20.Text = "Medium"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(240, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 39
        Me.Label21.Text = "Complex"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(10, 43)
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 40
        Me.Label22.Text = "Screens"
        '
        'txtSCRS
        '
        Me.txtSCRS.Location = New System.Drawing.Point(110, 40)
        Me.txtSCRS.Name = "txtSCRS"
        Me.txtSCRS.Properties.Appearance.Options.UseTextOptions = True
        Me.txtSCRS.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtSCRS.Size = New System.Drawing.Size(60, 20)
        Me.txtSCRS.TabIndex = 41
        '
        'txtSCRM
        '
        Me.txtSCRM.Location = New System.Drawing.Point(175, 40)
        Me.txtSCRM.Name = "txtSCRM"
        Me.txtSCRM.Properties.Appearance.Options.UseTextOptions = True
        Me.txtSCRM.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtSCRM.Size = New System.Drawing.Size(60, 20)
        Me.txtSCRM.TabIndex = 42
        '
        'txtSCRC
        '
        Me.txtSCRC.Location = New System.Drawing.Point(240, 40)
        Me.txtSCRC.Name = "txtSCRC"
        Me.txtSCRC.Properties.Appearance.Options.UseTextOptions = True
        Me.txtSCRC.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtSCRC.Size = New System.Drawing.Size(60, 20)
        Me.txtSCRC.TabIndex = 43
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(10, 68)
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 44
        Me.Label23.Text = "Functions"
        '
        'txtFUNCS
        '
        Me.txtFUNCS.Location = New System.Drawing.Point(110, 65)
        Me.txtFUNCS.Name = "txtFUNCS"
        Me.txtFUNCS.Properties.Appearance.Options.UseTextOptions = True
        Me.txtFUNCS.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtFUNCS.Size = New System.Drawing.Size(60, 20)
        Me.txtFUNCS.TabIndex = 45
        '
        'txtFUNCM
        '
        Me.txtFUNCM.Location = New System.Drawing.Point(175, 65)
        Me.txtFUNCM.Name = "txtFUNCM"
        Me.txtFUNCM.Properties.Appearance.Options.UseTextOptions = True
        Me.txtFUNCM.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtFUNCM.Size = New System.Drawing.Size(60, 20)
        Me.txtFUNCM.TabIndex = 46
        '
        'txtFUNCC
        '
        Me.txtFUNCC.Location = New System.Drawing.Point(240, 65)
        Me.txtFUNCC.Name = "txtFUNCC"
        Me.txtFUNCC.Properties.Appearance.Options.UseTextOptions = True
        Me.txtFUNCC.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtFUNCC.Size = New System.Drawing.Size(60, 20)
        Me.txtFUNCC.TabIndex = 47
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(10, 93)
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 48
        Me.Label24.Text = "Reports"
        '
        'txtRPTS
        '
        Me.txtRPTS.Location = New System.Drawing.Point(110, 90)
        Me.txtRPTS.Name = "txtRPTS"
        Me.txtRPTS.Properties.Appearance.Options.UseTextOptions = True
        Me.txtRPTS.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtRPTS.Size = New System.Drawing.Size(60, 20)
        Me.txtRPTS.TabIndex = 49
        '
        'txtRPTM
        '
        Me.txtRPTM.Location = New System.Drawing.Point(175, 90)
        Me.txtRPTM.Name = "txtRPTM"
        Me.txtRPTM.Properties.Appearance.Options.UseTextOptions = True
        Me.txtRPTM.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtRPTM.Size = New System.Drawing.Size(60, 20)
        Me.txtRPTM.TabIndex = 50
        '
        'txtRPTC
        '
        Me.txtRPTC.Location = New System.Drawing.Point(240, 90)
        Me.txtRPTC.Name = "txtRPTC"
        Me.txtRPTC.Properties.Appearance.Options.UseTextOptions = True
        Me.txtRPTC.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtRPTC.Size = New System.Drawing.Size(60, 20)
        Me.txtRPTC.TabIndex = 51
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(10, 118)
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 52
        Me.Label25.Text = "Tables"
        '
        'txtTBLS
        '
        Me.txtTBLS.Location = New System.Drawing.Point(110, 115)
        Me.txtTBLS.Name = "txtTBLS"
        Me.txtTBLS.Properties.Appearance.Options.UseTextOptions = True
        Me.txtTBLS.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtTBLS.Size = New System.Drawing.Size(60, 20)
        Me.txtTBLS.TabIndex = 53
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(10, 143)
        Me.Label26.Name = "Label26"
        Me.Label26.TabIndex = 54
        Me.Label26.Text = "Fields"
        '
        'txtFLDS
        '
        Me.txtFLDS.Location = New System.Drawing.Point(110, 140)
        Me.txtFLDS.Name = "txtFLDS"
        Me.txtFLDS.Properties.Appearance.Options.UseTextOptions = True
        Me.txtFLDS.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtFLDS.Size = New System.Drawing.Size(60, 20)
        Me.txtFLDS.TabIndex = 55
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(457, 446)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(87, 24)
        Me.cmdSave.TabIndex = 59
        Me.cmdSave.Text = "&Save"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(549, 446)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(87, 24)
        Me.cmdClose.TabIndex = 60
        Me.cmdClose.Text = "&Close"
        '
        'ep
        '
        Me.ep.ContainerControl = Me
        '
        'frmProjects_1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 478)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdClose)
        Me.Name = "frmProjects_1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmProjects_1"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.txtProjectName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProjectDesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboPTYP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNDEV.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWRK_HOUR.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAMOUNT.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAEXP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPEXP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLTEXP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtACAP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPCAP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPCON.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTOOL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPARTNER.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSOFT_RELY.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDOCU.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSCRS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSCRM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSCRC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFUNCS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFUNCM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFUNCC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRPTS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRPTM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRPTC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTBLS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFLDS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtProjectName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtProjectDesc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboPTYP As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNDEV As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtFrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtWRK_HOUR As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtAMOUNT As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtAEXP As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtPEXP As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtLTEXP As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtACAP As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtPCAP As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtPCON As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtTOOL As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtPARTNER As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtSOFT_RELY As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtDOCU As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtSCRS As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSCRM As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSCRC As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtFUNCS As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFUNCM As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFUNCC As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtRPTS As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtRPTM As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtRPTC As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtTBLS As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtFLDS As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider
End Class
