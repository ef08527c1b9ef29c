<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFind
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFind))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl
        Me.chkDev = New DevExpress.XtraEditors.CheckEdit
        Me.Label15 = New System.Windows.Forms.Label
        Me.NoDevTo = New System.Windows.Forms.NumericUpDown
        Me.NoDevFrom = New System.Windows.Forms.NumericUpDown
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl
        Me.chkAmount = New DevExpress.XtraEditors.CheckEdit
        Me.chkHour = New DevExpress.XtraEditors.CheckEdit
        Me.chkField = New DevExpress.XtraEditors.CheckEdit
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl
        Me.Label12 = New System.Windows.Forms.Label
        Me.chkTable = New DevExpress.XtraEditors.CheckEdit
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.NoFldTo = New System.Windows.Forms.NumericUpDown
        Me.NoAmountTo = New System.Windows.Forms.NumericUpDown
        Me.NoAmountFrom = New System.Windows.Forms.NumericUpDown
        Me.NoHourTo = New System.Windows.Forms.NumericUpDown
        Me.NoHourFrom = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.NoFldFrom = New System.Windows.Forms.NumericUpDown
        Me.NoTblTo = New System.Windows.Forms.NumericUpDown
        Me.NoTblFrom = New System.Windows.Forms.NumericUpDown
        Me.NoComplexRptTo = New System.Windows.Forms.NumericUpDown
        Me.NoComplexRptFrom = New System.Windows.Forms.NumericUpDown
        Me.NoMediumRptTo = New System.Windows.Forms.NumericUpDown
        Me.NoMediumRptFrom = New System.Windows.Forms.NumericUpDown
        Me.NoSimpleRptTo = New System.Windows.Forms.NumericUpDown
        Me.NoSimpleRptFrom = New System.Windows.Forms.NumericUpDown
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl
        Me.chkReport = New DevExpress.XtraEditors.CheckEdit
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.NoComplexFunctTo = New System.Windows.Forms.NumericUpDown
        Me.NoComplexFunctFrom = New System.Windows.Forms.NumericUpDown
        Me.NoMediumFunctTo = New System.Windows.Forms.NumericUpDown
        Me.NoMediumFunctFrom = New System.Windows.Forms.NumericUpDown
        Me.NoSimpleFunctTo = New System.Windows.Forms.NumericUpDown
        Me.NoSimpleFunctFrom = New System.Windows.Forms.NumericUpDown
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl
        Me.chkFunction = New DevExpress.XtraEditors.CheckEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.NoComplexTo = New System.Windows.Forms.NumericUpDown
        Me.NoComplexFrom = New System.Windows.Forms.NumericUpDown
        Me.NoMediumTo = New System.Windows.Forms.NumericUpDown
        Me.NoMediumFrom = New System.Windows.Forms.NumericUpDown
        Me.NoSimpleTo = New System.Windows.Forms.NumericUpDown
        Me.NoSimpleFrom = New System.Windows.Forms.NumericUpDown
        Me.dtTo = New DevExpress.XtraEditors.DateEdit
        Me.dtFrom = New DevExpress.XtraEditors.DateEdit
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.cbPrjType = New DevExpress.XtraEditors.ComboBoxEdit
        Me.chkNoScr = New DevExpress.XtraEditors.CheckEdit
        Me.chkFromTo = New DevExpress.XtraEditors.CheckEdit
        Me.chkPrjType = New DevExpress.XtraEditors.CheckEdit
        Me.dgdPrjList = New System.Windows.Forms.DataGridView
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl
        Me.lbNoPrj = New DevExpress.XtraEditors.LabelControl
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.cmdFind = New DevExpress.XtraEditors.SimpleButton
        Me.ep = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmdReport = New DevExpress.XtraEditors.SimpleButton
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl
        Me.chkFindEstimatedProj = New DevExpress.XtraEditors.CheckEdit
        Me.GroupBox1.SuspendLayout()
        CType(Me.chkDev.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoDevTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoDevFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAmount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkHour.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkField.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkTable.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoFldTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoAmountTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoAmountFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoHourTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoHourFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoFldFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoTblTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoTblFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoComplexRptTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoComplexRptFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoMediumRptTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoMediumRptFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoSimpleRptTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoSimpleRptFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkReport.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoComplexFunctTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoComplexFunctFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoMediumFunctTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoMediumFunctFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoSimpleFunctTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoSimpleFunctFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkFunction.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoComplexTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoComplexFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoMediumTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoMediumFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoSimpleTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoSimpleFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTo.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtFrom.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbPrjType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkNoScr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkFromTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPrjType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgdPrjList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkFindEstimatedProj.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelControl21)
        Me.GroupBox1.Controls.Add(Me.chkFindEstimatedProj)
        Me.GroupBox1.Controls.Add(Me.LabelControl20)
        Me.GroupBox1.Controls.Add(Me.chkDev)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.NoDevTo)
        Me.GroupBox1.Controls.Add(Me.NoDevFrom)
        Me.GroupBox1.Controls.Add(Me.LabelControl18)
        Me.GroupBox1.Controls.Add(Me.LabelControl17)
        Me.GroupBox1.Controls.Add(Me.LabelControl16)
        Me.GroupBox1.Controls.Add(Me.chkAmount)
        Me.GroupBox1.Controls.Add(Me.chkHour)
        Me.GroupBox1.Controls.Add(Me.chkField)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.LabelControl15)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.chkTable)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.NoFldTo)
        Me.GroupBox1.Controls.Add(Me.NoAmountTo)
        Me.GroupBox1.Controls.Add(Me.NoAmountFrom)
        Me.GroupBox1.Controls.Add(Me.NoHourTo)
        Me.GroupBox1.Controls.Add(Me.NoHourFrom)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.NoFldFrom)
        Me.GroupBox1.Controls.Add(Me.NoTblTo)
        Me.GroupBox1.Controls.Add(Me.NoTblFrom)
        Me.GroupBox1.Controls.Add(Me.NoComplexRptTo)
        Me.GroupBox1.Controls.Add(Me.NoComplexRptFrom)
        Me.GroupBox1.Controls.Add(Me.NoMediumRptTo)
        Me.GroupBox1.Controls.Add(Me.NoMediumRptFrom)
        Me.GroupBox1.Controls.Add(Me.NoSimpleRptTo)
        Me.GroupBox1.Controls.Add(Me.NoSimpleRptFrom)
        Me.GroupBox1.Controls.Add(Me.LabelControl11)
        Me.GroupBox1.Controls.Add(Me.LabelControl12)
        Me.GroupBox1.Controls.Add(Me.LabelControl13)
        Me.GroupBox1.Controls.Add(Me.LabelControl14)
        Me.GroupBox1.Controls.Add(Me.chkReport)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.NoComplexFunctTo)
        Me.GroupBox1.Controls.Add(Me.NoComplexFunctFrom)
        Me.GroupBox1.Controls.Add(Me.NoMediumFunctTo)
        Me.GroupBox1.Controls.Add(Me.NoMediumFunctFrom)
        Me.GroupBox1.Controls.Add(Me.NoSimpleFunctTo)
        Me.GroupBox1.Controls.Add(Me.NoSimpleFunctFrom)
        Me.GroupBox1.Controls.Add(Me.LabelControl3)
        Me.GroupBox1.Controls.Add(Me.LabelControl4)
        Me.GroupBox1.Controls.Add(Me.LabelControl9)
        Me.GroupBox1.Controls.Add(Me.LabelControl10)
        Me.GroupBox1.Controls.Add(Me.chkFunction)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.NoComplexTo)
        Me.GroupBox1.Controls.Add(Me.NoComplexFrom)
        Me.GroupBox1.Controls.Add(Me.NoMediumTo)
        Me.GroupBox1.Controls.Add(Me.NoMediumFrom)
        Me.GroupBox1.Controls.Add(Me.NoSimpleTo)
        Me.GroupBox1.Controls.Add(Me.NoSimpleFrom)
        Me.GroupBox1.Controls.Add(Me.dtTo)
        Me.GroupBox1.Controls.Add(Me.dtFrom)
        Me.GroupBox1.Controls.Add(Me.LabelControl8)
        Me.GroupBox1.Controls.Add(Me.LabelControl7)
        Me.GroupBox1.Controls.Add(Me.LabelControl6)
        Me.GroupBox1.Controls.Add(Me.LabelControl5)
        Me.GroupBox1.Controls.Add(Me.LabelControl2)
        Me.GroupBox1.Controls.Add(Me.LabelControl1)
        Me.GroupBox1.Controls.Add(Me.cbPrjType)
        Me.GroupBox1.Controls.Add(Me.chkNoScr)
        Me.GroupBox1.Controls.Add(Me.chkFromTo)
        Me.GroupBox1.Controls.Add(Me.chkPrjType)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(624, 350)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Conditions list"
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(324, 262)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(86, 13)
        Me.LabelControl20.TabIndex = 40
        Me.LabelControl20.Text = "No of deverlopers"
        '
        'chkDev
        '
        Me.chkDev.Location = New System.Drawing.Point(296, 259)
        Me.chkDev.Name = "chkDev"
        Me.chkDev.Properties.Caption = ""
        Me.chkDev.Size = New System.Drawing.Size(34, 19)
        Me.chkDev.TabIndex = 39
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(470, 262)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(18, 13)
        Me.Label15.TabIndex = 38
        Me.Label15.Text = "->"
        '
        'NoDevTo
        '
        Me.NoDevTo.BackColor = System.Drawing.Color.Cyan
        Me.NoDevTo.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NoDevTo.Location = New System.Drawing.Point(488, 259)
        Me.NoDevTo.Name = "NoDevTo"
        Me.NoDevTo.Size = New System.Drawing.Size(38, 20)
        Me.NoDevTo.TabIndex = 37
        '
        'NoDevFrom
        '
        Me.NoDevFrom.BackColor = System.Drawing.Color.Cyan
        Me.NoDevFrom.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NoDevFrom.Location = New System.Drawing.Point(431, 259)
        Me.NoDevFrom.Name = "NoDevFrom"
        Me.NoDevFrom.Size = New System.Drawing.Size(38, 20)
        Me.NoDevFrom.TabIndex = 36
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(324, 322)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(81, 13)
        Me.LabelControl18.TabIndex = 35
        Me.LabelControl18.Text = "Total of amounts"
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(324, 291)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(67, 13)
        Me.LabelControl17.TabIndex = 35
        Me.LabelControl17.Text = "Total of hours"
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(324, 232)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(78, 13)
        Me.LabelControl16.TabIndex = 35
        Me.LabelControl16.Text = "Number of fields"
        '
        'chkAmount
        '
        Me.chkAmount.Location = New System.Drawing.Point(296, 319)
        Me.chkAmount.Name = "chkAmount"
        Me.chkAmount.Properties.Caption = ""
        Me.chkAmount.Size = New System.Drawing.Size(34, 19)
        Me.chkAmount.TabIndex = 34
        '
        'chkHour
        '
        Me.chkHour.Location = New System.Drawing.Point(296, 288)
        Me.chkHour.Name = "chkHour"
        Me.chkHour.Properties.Caption = ""
        Me.chkHour.Size = New System.Drawing.Size(34, 19)
        Me.chkHour.TabIndex = 34
        '
        'chkField
        '
        Me.chkField.Location = New System.Drawing.Point(296, 229)
        Me.chkField.Name = "chkField"
        Me.chkField.Properties.Caption = ""
        Me.chkField.Size = New System.Drawing.Size(34, 19)
        Me.chkField.TabIndex = 34
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(503, 323)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(18, 13)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "->"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(503, 292)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(18, 13)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "->"
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(324, 198)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(82, 13)
        Me.LabelControl15.TabIndex = 35
        Me.LabelControl15.Text = "Number of tables"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(470, 232)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(18, 13)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "->"
        '
        'chkTable
        '
        Me.chkTable.Location = New System.Drawing.Point(296, 195)
        Me.chkTable.Name = "chkTable"
        Me.chkTable.Properties.Caption = ""
        Me.chkTable.Size = New System.Drawing.Size(34, 19)
        Me.chkTable.TabIndex = 34
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(470, 198)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(18, 13)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "->"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(433, 165)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(18, 13)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "->"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(433, 130)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(18, 13)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "->"
        '
        'NoFldTo
        '
        Me.NoFldTo.BackColor = System.Drawing.Color.Cyan
        Me.NoFldTo.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NoFldTo.Location = New System.Drawing.Point(488, 229)
        Me.NoFldTo.Name = "NoFldTo"
        Me.NoFldTo.Size = New System.Drawing.Size(38, 20)
        Me.NoFldTo.TabIndex = 28
        '
        'NoAmountTo
        '
        Me.NoAmountTo.BackColor = System.Drawing.Color.Cyan
        Me.NoAmountTo.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NoAmountTo.Location = New System.Drawing.Point(523, 320)
        Me.NoAmountTo.Maximum = New Decimal(New Integer() {200000, 0, 0, 0})
        Me.NoAmountTo.Name = "NoAmountTo"
        Me.NoAmountTo.Size = New System.Drawing.Size(72, 20)
        Me.NoAmountTo.TabIndex = 27
        '
        'NoAmountFrom
        '
        Me.NoAmountFrom.BackColor = System.Drawing.Color.Cyan
        Me.NoAmountFrom.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NoAmountFrom.Location = New System.Drawing.Point(430, 320)
        Me.NoAmountFrom.Maximum = New Decimal(New Integer() {200000, 0, 0, 0})
        Me.NoAmountFrom.Name = "NoAmountFrom"
        Me.NoAmountFrom.Size = New System.Drawing.Size(72, 20)
        Me.NoAmountFrom.TabIndex = 27
        '
        'NoHourTo
        '
        Me.NoHourTo.BackColor = System.Drawing.Color.Cyan
        Me.NoHourTo.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NoHourTo.Location = New System.Drawing.Point(523, 289)
        Me.NoHourTo.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NoHourTo.Name = "NoHourTo"
        Me.NoHourTo.Size = New System.Drawing.Size(72, 20)
        Me.NoHourTo.TabIndex = 27
        '
        'NoHourFrom
        '
        Me.NoHourFrom.BackColor = System.Drawing.Color.Cyan
        Me.NoHourFrom.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NoHourFrom.Location = New System.Drawing.Point(430, 289)
        Me.NoHourFrom.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NoHourFrom.Name = "NoHourFrom"
        Me.NoHourFrom.Size = New System.Drawing.Size(72, 20)
        Me.NoHourFrom.TabIndex = 27
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(433, 95)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(18, 13)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "->"
        '
        'NoFldFrom
        '
        Me.NoFldFrom.BackColor = System.Drawing.Color.Cyan
        Me.NoFldFrom.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NoFldFrom.Location = New System.Drawing.Point(431, 229)
        Me.NoFldFrom.Name = "NoFldFrom"
        Me.NoFldFrom.Size = New System.Drawing.Size(38, 20)
        Me.NoFldFrom.TabIndex = 27
        '
        'NoTblTo
        '
        Me.NoTblTo.BackColor = System.Drawing.Color.Cyan
        Me.NoTblTo.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NoTblTo.Location = New System.Drawing.Point(488, 195)
        Me.NoTblTo.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NoTblTo.Name = "NoTblTo"
        Me.NoTblTo.Size = New System.Drawing.Size(38, 20)
        Me.NoTblTo.TabIndex = 28
        '
        'NoTblFrom
        '
        Me.NoTblFrom.BackColor = System.Drawing.Color.Cyan
        Me.NoTblFrom.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NoTblFrom.Location = New System.Drawing.Point(431, 195)
        Me.NoTblFrom.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NoTblFrom.Name = "NoTblFrom"
        Me.NoTblFrom.Size = New System.Drawing.Size(38, 20)
        Me.NoTblFrom.TabIndex = 27
        '
        'NoComplexRptTo
        '
        Me.NoComplexRptTo.BackColor = System.Drawing.Color.Cyan
        Me.NoComplexRptTo.Location = New System.Drawing.Point(451, 162)
        Me.NoComplexRptTo.Name = "NoComplexRptTo"
        Me.NoComplexRptTo.Size = New System.Drawing.Size(38, 20)
        Me.NoComplexRptTo.TabIndex = 28
        '
        'NoComplexRptFrom
        '
        Me.NoComplexRptFrom.BackColor = System.Drawing.Color.Cyan
        Me.NoComplexRptFrom.Location = New System.Drawing.Point(394, 162)
        Me.NoComplexRptFrom.Name = "NoComplexRptFrom"
        Me.NoComplexRptFrom.Size = New System.Drawing.Size(38, 20)
        Me.NoComplexRptFrom.TabIndex = 27
        '
        'NoMediumRptTo
        '
        Me.NoMediumRptTo.BackColor = System.Drawing.Color.Cyan
        Me.NoMediumRptTo.Location = New System.Drawing.Point(451, 128)
        Me.NoMediumRptTo.Name = "NoMediumRptTo"
        Me.NoMediumRptTo.Size = New System.Drawing.Size(38, 20)
        Me.NoMediumRptTo.TabIndex = 30
        '
        'NoMediumRptFrom
        '
        Me.NoMediumRptFrom.BackColor = System.Drawing.Color.Cyan
        Me.NoMediumRptFrom.Location = New System.Drawing.Point(394, 128)
        Me.NoMediumRptFrom.Name = "NoMediumRptFrom"
        Me.NoMediumRptFrom.Size = New System.Drawing.Size(38, 20)
        Me.NoMediumRptFrom.TabIndex = 29
        '
        'NoSimpleRptTo
        '
        Me.NoSimpleRptTo.BackColor = System.Drawing.Color.Cyan
        Me.NoSimpleRptTo.Location = New System.Drawing.Point(451, 92)
        Me.NoSimpleRptTo.Name = "NoSimpleRptTo"
        Me.NoSimpleRptTo.Size = New System.Drawing.Size(38, 20)
        Me.NoSimpleRptTo.TabIndex = 25
        '
        'NoSimpleRptFrom
        '
        Me.NoSimpleRptFrom.BackColor = System.Drawing.Color.Cyan
        Me.NoSimpleRptFrom.Location = New System.Drawing.Point(394, 92)
        Me.NoSimpleRptFrom.Name = "NoSimpleRptFrom"
        Me.NoSimpleRptFrom.Size = New System.Drawing.Size(38, 20)
        Me.NoSimpleRptFrom.TabIndex = 26
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(323, 166)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(41, 13)
        Me.LabelControl11.TabIndex = 22
        Me.LabelControl11.Text = "Complex"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(323, 132)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(36, 13)
        Me.LabelControl12.TabIndex = 21
        Me.LabelControl12.Text = "Medium"
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(323, 96)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(30, 13)
        Me.LabelControl13.TabIndex = 24
        Me.LabelControl13.Text = "Simple"
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(323, 65)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(88, 13)
        Me.LabelControl14.TabIndex = 23
        Me.LabelControl14.Text = "Number of reports"
        '
        'chkReport
        '
        Me.chkReport.Location = New System.Drawing.Point(292, 62)
        Me.chkReport.Name = "chkReport"
        Me.chkReport.Properties.Caption = ""
        Me.chkReport.Size = New System.Drawing.Size(34, 19)
        Me.chkReport.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(159, 295)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "->"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(159, 260)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(18, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "->"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(159, 225)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "->"
        '
        'NoComplexFunctTo
        '
        Me.NoComplexFunctTo.BackColor = System.Drawing.Color.Cyan
        Me.NoComplexFunctTo.Location = New System.Drawing.Point(177, 292)
        Me.NoComplexFunctTo.Name = "NoComplexFunctTo"
        Me.NoComplexFunctTo.Size = New System.Drawing.Size(38, 20)
        Me.NoComplexFunctTo.TabIndex = 14
        '
        'NoComplexFunctFrom
        '
        Me.NoComplexFunctFrom.BackColor = System.Drawing.Color.Cyan
        Me.NoComplexFunctFrom.Location = New System.Drawing.Point(120, 292)
        Me.NoComplexFunctFrom.Name = "NoComplexFunctFrom"
        Me.NoComplexFunctFrom.Size = New System.Drawing.Size(38, 20)
        Me.NoComplexFunctFrom.TabIndex = 13
        '
        'NoMediumFunctTo
        '
        Me.NoMediumFunctTo.BackColor = System.Drawing.Color.Cyan
        Me.NoMediumFunctTo.Location = New System.Drawing.Point(177, 258)
        Me.NoMediumFunctTo.Name = "NoMediumFunctTo"
        Me.NoMediumFunctTo.Size = New System.Drawing.Size(38, 20)
        Me.NoMediumFunctTo.TabIndex = 16
        '
        'NoMediumFunctFrom
        '
        Me.NoMediumFunctFrom.BackColor = System.Drawing.Color.Cyan
        Me.NoMediumFunctFrom.Location = New System.Drawing.Point(120, 258)
        Me.NoMediumFunctFrom.Name = "NoMediumFunctFrom"
        Me.NoMediumFunctFrom.Size = New System.Drawing.Size(38, 20)
        Me.NoMediumFunctFrom.TabIndex = 15
        '
        'NoSimpleFunctTo
        '
        Me.NoSimpleFunctTo.BackColor = System.Drawing.Color.Cyan
        Me.NoSimpleFunctTo.Location = New System.Drawing.Point(177, 222)
        Me.NoSimpleFunctTo.Name = "NoSimpleFunctTo"
        Me.NoSimpleFunctTo.Size = New System.Drawing.Size(38, 20)
        Me.NoSimpleFunctTo.TabIndex = 11
        '
        'NoSimpleFunctFrom
        '
        Me.NoSimpleFunctFrom.BackColor = System.Drawing.Color.Cyan
        Me.NoSimpleFunctFrom.Location = New System.Drawing.Point(120, 222)
        Me.NoSimpleFunctFrom.Name = "NoSimpleFunctFrom"
        Me.NoSimpleFunctFrom.Size = New System.Drawing.Size(38, 20)
        Me.NoSimpleFunctFrom.TabIndex = 12
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(49, 296)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(41, 13)
        Me.LabelControl3.TabIndex = 8
        Me.LabelControl3.Text = "Complex"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(49, 262)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(36, 13)
        Me.LabelControl4.TabIndex = 7
        Me.LabelControl4.Text = "Medium"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(49, 226)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(30, 13)
        Me.LabelControl9.TabIndex = 10
        Me.LabelControl9.Text = "Simple"
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(49, 195)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(97, 13)
        Me.LabelControl10.TabIndex = 9
        Me.LabelControl10.Text = "Number of functions"
        '
        'chkFunction
        '
        Me.chkFunction.Location = New System.Drawing.Point(18, 192)
        Me.chkFunction.Name = "chkFunction"
        Me.chkFunction.Properties.Caption = ""
        Me.chkFunction.Size = New System.Drawing.Size(34, 19)
        Me.chkFunction.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(482, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "->"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(160, 166)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "->"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(160, 131)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "->"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(160, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(18, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "->"
        '
        'NoComplexTo
        '
        Me.NoComplexTo.BackColor = System.Drawing.Color.Cyan
        Me.NoComplexTo.Location = New System.Drawing.Point(178, 163)
        Me.NoComplexTo.Name = "NoComplexTo"
        Me.NoComplexTo.Size = New System.Drawing.Size(38, 20)
        Me.NoComplexTo.TabIndex = 4
        '
        'NoComplexFrom
        '
        Me.NoComplexFrom.BackColor = System.Drawing.Color.Cyan
        Me.NoComplexFrom.Location = New System.Drawing.Point(121, 163)
        Me.NoComplexFrom.Name = "NoComplexFrom"
        Me.NoComplexFrom.Size = New System.Drawing.Size(38, 20)
        Me.NoComplexFrom.TabIndex = 4
        '
        'NoMediumTo
        '
        Me.NoMediumTo.BackColor = System.Drawing.Color.Cyan
        Me.NoMediumTo.Location = New System.Drawing.Point(178, 129)
        Me.NoMediumTo.Name = "NoMediumTo"
        Me.NoMediumTo.Size = New System.Drawing.Size(38, 20)
        Me.NoMediumTo.TabIndex = 4
        '
        'NoMediumFrom
        '
        Me.NoMediumFrom.BackColor = System.Drawing.Color.Cyan
        Me.NoMediumFrom.Location = New System.Drawing.Point(121, 129)
        Me.NoMediumFrom.Name = "NoMediumFrom"
        Me.NoMediumFrom.Size = New System.Drawing.Size(38, 20)
        Me.NoMediumFrom.TabIndex = 4
        '
        'NoSimpleTo
        '
        Me.NoSimpleTo.BackColor = System.Drawing.Color.Cyan
        Me.NoSimpleTo.Location = New System.Drawing.Point(178, 93)
        Me.NoSimpleTo.Name = "NoSimpleTo"
        Me.NoSimpleTo.Size = New System.Drawing.Size(38, 20)
        Me.NoSimpleTo.TabIndex = 4
        '
        'NoSimpleFrom
        '
        Me.NoSimpleFrom.BackColor = System.Drawing.Color.Cyan
        Me.NoSimpleFrom.Location = New System.Drawing.Point(121, 93)
        Me.NoSimpleFrom.Name = "NoSimpleFrom"
        Me.NoSimpleFrom.Size = New System.Drawing.Size(38, 20)
        Me.NoSimpleFrom.TabIndex = 4
        '
        'dtTo
        '
        Me.dtTo.EditValue = Nothing
        Me.dtTo.Location = New System.Drawing.Point(500, 31)
        Me.dtTo.Name = "dtTo"
        Me.dtTo.Properties.Appearance.BackColor = System.Drawing.Color.Cyan
        Me.dtTo.Properties.Appearance.Options.UseBackColor = True
        Me.dtTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtTo.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.dtTo.Size = New System.Drawing.Size(95, 20)
        Me.dtTo.TabIndex = 3
        '
        'dtFrom
        '
        Me.dtFrom.EditValue = Nothing
        Me.dtFrom.Location = New System.Drawing.Point(385, 31)
        Me.dtFrom.Name = "dtFrom"
        Me.dtFrom.Properties.Appearance.BackColor = System.Drawing.Color.Cyan
        Me.dtFrom.Properties.Appearance.Options.UseBackColor = True
        Me.dtFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtFrom.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.dtFrom.Size = New System.Drawing.Size(94, 20)
        Me.dtFrom.TabIndex = 3
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(50, 167)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(41, 13)
        Me.LabelControl8.TabIndex = 2
        Me.LabelControl8.Text = "Complex"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(50, 133)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(36, 13)
        Me.LabelControl7.TabIndex = 2
        Me.LabelControl7.Text = "Medium"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(50, 97)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(30, 13)
        Me.LabelControl6.TabIndex = 2
        Me.LabelControl6.Text = "Simple"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(50, 66)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(90, 13)
        Me.LabelControl5.TabIndex = 2
        Me.LabelControl5.Text = "Number of screens"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(320, 34)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(55, 13)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Time length"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(50, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(59, 13)
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "Project type"
        '
        'cbPrjType
        '
        Me.cbPrjType.Location = New System.Drawing.Point(115, 34)
        Me.cbPrjType.Name = "cbPrjType"
        Me.cbPrjType.Properties.Appearance.BackColor = System.Drawing.Color.Cyan
        Me.cbPrjType.Properties.Appearance.Options.UseBackColor = True
        Me.cbPrjType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbPrjType.Properties.Items.AddRange(New Object() {"Create new system", "Custermize system"})
        Me.cbPrjType.Size = New System.Drawing.Size(135, 20)
        Me.cbPrjType.TabIndex = 1
        '
        'chkNoScr
        '
        Me.chkNoScr.Location = New System.Drawing.Point(19, 63)
        Me.chkNoScr.Name = "chkNoScr"
        Me.chkNoScr.Properties.Caption = ""
        Me.chkNoScr.Size = New System.Drawing.Size(34, 19)
        Me.chkNoScr.TabIndex = 0
        '
        'chkFromTo
        '
        Me.chkFromTo.Location = New System.Drawing.Point(292, 31)
        Me.chkFromTo.Name = "chkFromTo"
        Me.chkFromTo.Properties.Caption = ""
        Me.chkFromTo.Size = New System.Drawing.Size(34, 19)
        Me.chkFromTo.TabIndex = 0
        '
        'chkPrjType
        '
        Me.chkPrjType.Location = New System.Drawing.Point(20, 33)
        Me.chkPrjType.Name = "chkPrjType"
        Me.chkPrjType.Properties.Caption = ""
        Me.chkPrjType.Size = New System.Drawing.Size(34, 19)
        Me.chkPrjType.TabIndex = 0
        '
        'dgdPrjList
        '
        Me.dgdPrjList.AllowUserToAddRows = False
        Me.dgdPrjList.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgdPrjList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgdPrjList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgdPrjList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgdPrjList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgdPrjList.Location = New System.Drawing.Point(5, 358)
        Me.dgdPrjList.Name = "dgdPrjList"
        Me.dgdPrjList.Size = New System.Drawing.Size(623, 196)
        Me.dgdPrjList.TabIndex = 1
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(8, 565)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(104, 13)
        Me.LabelControl19.TabIndex = 9
        Me.LabelControl19.Text = "Number of project(s):"
        '
        'lbNoPrj
        '
        Me.lbNoPrj.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbNoPrj.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lbNoPrj.Appearance.Options.UseFont = True
        Me.lbNoPrj.Appearance.Options.UseForeColor = True
        Me.lbNoPrj.Location = New System.Drawing.Point(117, 564)
        Me.lbNoPrj.Name = "lbNoPrj"
        Me.lbNoPrj.Size = New System.Drawing.Size(7, 13)
        Me.lbNoPrj.TabIndex = 9
        Me.lbNoPrj.Text = "0"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(546, 561)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(83, 24)
        Me.cmdClose.TabIndex = 14
        Me.cmdClose.Text = "&Close"
        '
        'cmdFind
        '
        Me.cmdFind.Location = New System.Drawing.Point(368, 561)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(83, 24)
        Me.cmdFind.TabIndex = 15
        Me.cmdFind.Text = "&Find"
        '
        'ep
        '
        Me.ep.ContainerControl = Me
        '
        'cmdReport
        '
        Me.cmdReport.Enabled = False
        Me.cmdReport.Location = New System.Drawing.Point(457, 561)
        Me.cmdReport.Name = "cmdReport"
        Me.cmdReport.Size = New System.Drawing.Size(83, 24)
        Me.cmdReport.TabIndex = 16
        Me.cmdReport.Text = "&Report"
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(50, 324)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(120, 13)
        Me.LabelControl21.TabIndex = 42
        Me.LabelControl21.Text = "Find estimated project(s)"
        '
        'chkFindEstimatedProj
        '
        Me.chkFindEstimatedProj.Location = New System.Drawing.Point(19, 321)
        Me.chkFindEstimatedProj.Name = "chkFindEstimatedProj"
        Me.chkFindEstimatedProj.Properties.Caption = ""
        Me.chkFindEstimatedProj.Size = New System.Drawing.Size(34, 19)
        Me.chkFindEstimatedProj.TabIndex = 41
        '
        'frmFind
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(636, 592)
        Me.Controls.Add(Me.cmdReport)
        Me.Controls.Add(Me.cmdFind)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lbNoPrj)
        Me.Controls.Add(Me.LabelControl19)
        Me.Controls.Add(Me.dgdPrjList)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmFind"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmFind"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.chkDev.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoDevTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoDevFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAmount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkHour.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkField.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkTable.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoFldTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoAmountTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoAmountFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoHourTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoHourFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoFldFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoTblTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoTblFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoComplexRptTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoComplexRptFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoMediumRptTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoMediumRptFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoSimpleRptTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoSimpleRptFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkReport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoComplexFunctTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoComplexFunctFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoMediumFunctTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoMediumFunctFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoSimpleFunctTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoSimpleFunctFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkFunction.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoComplexTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoComplexFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoMediumTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoMediumFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoSimpleTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoSimpleFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTo.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtFrom.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbPrjType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkNoScr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkFromTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPrjType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgdPrjList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkFindEstimatedProj.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPrjType As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents dtTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtFrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cbPrjType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents chkFromTo As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkNoScr As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NoComplexTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoComplexFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoMediumTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoMediumFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoSimpleTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoSimpleFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NoComplexFunctTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoComplexFunctFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoMediumFunctTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoMediumFunctFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoSimpleFunctTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoSimpleFunctFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkFunction As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents NoComplexRptTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoComplexRptFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoMediumRptTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoMediumRptFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoSimpleRptTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoSimpleRptFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkReport As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkTable As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkAmount As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkHour As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkField As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents NoFldTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoAmountTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoAmountFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoHourTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoHourFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoFldFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoTblTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoTblFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents dgdPrjList As System.Windows.Forms.DataGridView
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbNoPrj As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdFind As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkDev As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents NoDevTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoDevFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdReport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkFindEstimatedProj As DevExpress.XtraEditors.CheckEdit
End Class
