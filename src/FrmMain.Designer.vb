<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnLoadFile = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.dgPlanets = New System.Windows.Forms.DataGridView()
        Me.dgCusps = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ddlMatter = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dgPromise = New System.Windows.Forms.DataGridView()
        Me.dgSignificator = New System.Windows.Forms.DataGridView()
        Me.chkLstCSL = New System.Windows.Forms.CheckedListBox()
        Me.ddlCSLAsPlanet = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ddlCSL = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ddlMD = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ddlAD = New System.Windows.Forms.ComboBox()
        Me.ddlPD = New System.Windows.Forms.ComboBox()
        Me.lblAspectResult1 = New System.Windows.Forms.Label()
        Me.lblAspectResult2 = New System.Windows.Forms.Label()
        Me.btnChkPromise = New System.Windows.Forms.Button()
        Me.btnTiming = New System.Windows.Forms.Button()
        Me.chkLstCSLNeg = New System.Windows.Forms.CheckedListBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCommonPlanets = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtRulingPlanets = New System.Windows.Forms.TextBox()
        Me.btnRefreshSignificators = New System.Windows.Forms.Button()
        Me.dgSignificatorNeg = New System.Windows.Forms.DataGridView()
        Me.chk6Fold = New System.Windows.Forms.CheckBox()
        Me.chkCSLIn = New System.Windows.Forms.CheckBox()
        Me.btnPasteFile = New System.Windows.Forms.Button()
        Me.btnCusp = New System.Windows.Forms.Button()
        Me.btnCuspPrediction = New System.Windows.Forms.Button()
        Me.btn3Nhalf = New System.Windows.Forms.Button()
        Me.btnPrediction = New System.Windows.Forms.Button()
        Me.btnDasha = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgPlanets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgCusps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgPromise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgSignificator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgSignificatorNeg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "File Name"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(87, 10)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(385, 23)
        Me.TextBox1.TabIndex = 1
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnLoadFile
        '
        Me.btnLoadFile.Location = New System.Drawing.Point(482, 6)
        Me.btnLoadFile.Name = "btnLoadFile"
        Me.btnLoadFile.Size = New System.Drawing.Size(79, 29)
        Me.btnLoadFile.TabIndex = 2
        Me.btnLoadFile.Text = "Load File"
        Me.btnLoadFile.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(-4, 667)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.DataGridView1.Size = New System.Drawing.Size(1421, 38)
        Me.DataGridView1.TabIndex = 3
        '
        'DataGridView2
        '
        Me.DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(-4, 678)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.Size = New System.Drawing.Size(1338, 26)
        Me.DataGridView2.TabIndex = 5
        '
        'DataGridView3
        '
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Location = New System.Drawing.Point(-4, 697)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.Size = New System.Drawing.Size(1338, 32)
        Me.DataGridView3.TabIndex = 6
        '
        'DataGridView4
        '
        Me.DataGridView4.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView4.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.Location = New System.Drawing.Point(-4, 721)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.Size = New System.Drawing.Size(1338, 98)
        Me.DataGridView4.TabIndex = 11
        '
        'dgPlanets
        '
        Me.dgPlanets.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgPlanets.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgPlanets.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPlanets.Location = New System.Drawing.Point(12, 71)
        Me.dgPlanets.Name = "dgPlanets"
        Me.dgPlanets.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgPlanets.Size = New System.Drawing.Size(306, 252)
        Me.dgPlanets.TabIndex = 27
        '
        'dgCusps
        '
        Me.dgCusps.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgCusps.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgCusps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCusps.Location = New System.Drawing.Point(327, 71)
        Me.dgCusps.Name = "dgCusps"
        Me.dgCusps.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgCusps.Size = New System.Drawing.Size(297, 299)
        Me.dgCusps.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 17)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Planets"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(327, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 17)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Cusps"
        '
        'ddlMatter
        '
        Me.ddlMatter.FormattingEnabled = True
        Me.ddlMatter.Items.AddRange(New Object() {"Marriage", "Child", "Business", "Job", "Foreign Travel", "Education", "Court Case"})
        Me.ddlMatter.Location = New System.Drawing.Point(696, 8)
        Me.ddlMatter.Name = "ddlMatter"
        Me.ddlMatter.Size = New System.Drawing.Size(266, 24)
        Me.ddlMatter.TabIndex = 37
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(634, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 17)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "Events"
        '
        'dgPromise
        '
        Me.dgPromise.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgPromise.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgPromise.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPromise.Location = New System.Drawing.Point(632, 71)
        Me.dgPromise.Name = "dgPromise"
        Me.dgPromise.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgPromise.Size = New System.Drawing.Size(448, 251)
        Me.dgPromise.TabIndex = 39
        '
        'dgSignificator
        '
        Me.dgSignificator.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgSignificator.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgSignificator.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSignificator.Location = New System.Drawing.Point(145, 384)
        Me.dgSignificator.Name = "dgSignificator"
        Me.dgSignificator.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgSignificator.Size = New System.Drawing.Size(661, 121)
        Me.dgSignificator.TabIndex = 40
        '
        'chkLstCSL
        '
        Me.chkLstCSL.FormattingEnabled = True
        Me.chkLstCSL.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.chkLstCSL.Location = New System.Drawing.Point(12, 362)
        Me.chkLstCSL.Name = "chkLstCSL"
        Me.chkLstCSL.Size = New System.Drawing.Size(57, 238)
        Me.chkLstCSL.TabIndex = 41
        '
        'ddlCSLAsPlanet
        '
        Me.ddlCSLAsPlanet.FormattingEnabled = True
        Me.ddlCSLAsPlanet.Items.AddRange(New Object() {"Su", "Mo", "Ma", "Me", "Ju", "Ve", "Sa", "Ra", "Ke"})
        Me.ddlCSLAsPlanet.Location = New System.Drawing.Point(1056, 9)
        Me.ddlCSLAsPlanet.Name = "ddlCSLAsPlanet"
        Me.ddlCSLAsPlanet.Size = New System.Drawing.Size(42, 24)
        Me.ddlCSLAsPlanet.TabIndex = 44
        Me.ddlCSLAsPlanet.Text = "Su"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(969, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 17)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "CSL"
        '
        'ddlCSL
        '
        Me.ddlCSL.FormattingEnabled = True
        Me.ddlCSL.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.ddlCSL.Location = New System.Drawing.Point(1008, 9)
        Me.ddlCSL.Name = "ddlCSL"
        Me.ddlCSL.Size = New System.Drawing.Size(42, 24)
        Me.ddlCSL.TabIndex = 42
        Me.ddlCSL.Text = "1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(634, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(115, 17)
        Me.Label5.TabIndex = 45
        Me.Label5.Text = "Check Promise"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(142, 359)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(98, 17)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "Significators"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Yellow
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Red
        Me.Button1.Location = New System.Drawing.Point(1108, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(79, 29)
        Me.Button1.TabIndex = 47
        Me.Button1.Text = "About Me"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'ddlMD
        '
        Me.ddlMD.FormattingEnabled = True
        Me.ddlMD.Items.AddRange(New Object() {"Su", "Mo", "Ma", "Me", "Ju", "Ve", "Sa", "Ra", "Ke"})
        Me.ddlMD.Location = New System.Drawing.Point(976, 405)
        Me.ddlMD.Name = "ddlMD"
        Me.ddlMD.Size = New System.Drawing.Size(42, 24)
        Me.ddlMD.TabIndex = 48
        Me.ddlMD.Text = "Su"
        Me.ddlMD.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(824, 409)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 17)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "Wesern Aspects"
        Me.Label7.Visible = False
        '
        'ddlAD
        '
        Me.ddlAD.FormattingEnabled = True
        Me.ddlAD.Items.AddRange(New Object() {"Su", "Mo", "Ma", "Me", "Ju", "Ve", "Sa", "Ra", "Ke"})
        Me.ddlAD.Location = New System.Drawing.Point(1034, 405)
        Me.ddlAD.Name = "ddlAD"
        Me.ddlAD.Size = New System.Drawing.Size(42, 24)
        Me.ddlAD.TabIndex = 50
        Me.ddlAD.Text = "Su"
        Me.ddlAD.Visible = False
        '
        'ddlPD
        '
        Me.ddlPD.FormattingEnabled = True
        Me.ddlPD.Items.AddRange(New Object() {"Su", "Mo", "Ma", "Me", "Ju", "Ve", "Sa", "Ra", "Ke"})
        Me.ddlPD.Location = New System.Drawing.Point(1092, 405)
        Me.ddlPD.Name = "ddlPD"
        Me.ddlPD.Size = New System.Drawing.Size(42, 24)
        Me.ddlPD.TabIndex = 51
        Me.ddlPD.Text = "Su"
        Me.ddlPD.Visible = False
        '
        'lblAspectResult1
        '
        Me.lblAspectResult1.AutoSize = True
        Me.lblAspectResult1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAspectResult1.Location = New System.Drawing.Point(909, 448)
        Me.lblAspectResult1.Name = "lblAspectResult1"
        Me.lblAspectResult1.Size = New System.Drawing.Size(17, 17)
        Me.lblAspectResult1.TabIndex = 52
        Me.lblAspectResult1.Text = "0"
        Me.lblAspectResult1.Visible = False
        '
        'lblAspectResult2
        '
        Me.lblAspectResult2.AutoSize = True
        Me.lblAspectResult2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAspectResult2.Location = New System.Drawing.Point(981, 448)
        Me.lblAspectResult2.Name = "lblAspectResult2"
        Me.lblAspectResult2.Size = New System.Drawing.Size(17, 17)
        Me.lblAspectResult2.TabIndex = 53
        Me.lblAspectResult2.Text = "0"
        Me.lblAspectResult2.Visible = False
        '
        'btnChkPromise
        '
        Me.btnChkPromise.Location = New System.Drawing.Point(1108, 71)
        Me.btnChkPromise.Name = "btnChkPromise"
        Me.btnChkPromise.Size = New System.Drawing.Size(125, 29)
        Me.btnChkPromise.TabIndex = 54
        Me.btnChkPromise.Text = "Check Promise"
        Me.btnChkPromise.UseVisualStyleBackColor = True
        '
        'btnTiming
        '
        Me.btnTiming.Location = New System.Drawing.Point(633, 341)
        Me.btnTiming.Name = "btnTiming"
        Me.btnTiming.Size = New System.Drawing.Size(79, 29)
        Me.btnTiming.TabIndex = 55
        Me.btnTiming.Text = "Timing"
        Me.btnTiming.UseVisualStyleBackColor = True
        Me.btnTiming.Visible = False
        '
        'chkLstCSLNeg
        '
        Me.chkLstCSLNeg.FormattingEnabled = True
        Me.chkLstCSLNeg.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.chkLstCSLNeg.Location = New System.Drawing.Point(75, 362)
        Me.chkLstCSLNeg.Name = "chkLstCSLNeg"
        Me.chkLstCSLNeg.Size = New System.Drawing.Size(57, 238)
        Me.chkLstCSLNeg.TabIndex = 56
        Me.chkLstCSLNeg.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 336)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 17)
        Me.Label9.TabIndex = 57
        Me.Label9.Text = "+Ve"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(78, 336)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 17)
        Me.Label10.TabIndex = 58
        Me.Label10.Text = "-Ve"
        Me.Label10.Visible = False
        '
        'txtCommonPlanets
        '
        Me.txtCommonPlanets.Location = New System.Drawing.Point(954, 343)
        Me.txtCommonPlanets.Name = "txtCommonPlanets"
        Me.txtCommonPlanets.Size = New System.Drawing.Size(314, 23)
        Me.txtCommonPlanets.TabIndex = 59
        Me.txtCommonPlanets.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(818, 346)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(128, 17)
        Me.Label11.TabIndex = 60
        Me.Label11.Text = "Common Planets"
        Me.Label11.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(823, 375)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(113, 17)
        Me.Label12.TabIndex = 62
        Me.Label12.Text = "Ruling Planets"
        Me.Label12.Visible = False
        '
        'txtRulingPlanets
        '
        Me.txtRulingPlanets.Location = New System.Drawing.Point(954, 372)
        Me.txtRulingPlanets.Name = "txtRulingPlanets"
        Me.txtRulingPlanets.Size = New System.Drawing.Size(314, 23)
        Me.txtRulingPlanets.TabIndex = 61
        Me.txtRulingPlanets.Visible = False
        '
        'btnRefreshSignificators
        '
        Me.btnRefreshSignificators.Location = New System.Drawing.Point(147, 330)
        Me.btnRefreshSignificators.Name = "btnRefreshSignificators"
        Me.btnRefreshSignificators.Size = New System.Drawing.Size(79, 29)
        Me.btnRefreshSignificators.TabIndex = 63
        Me.btnRefreshSignificators.Text = "Refresh"
        Me.btnRefreshSignificators.UseVisualStyleBackColor = True
        '
        'dgSignificatorNeg
        '
        Me.dgSignificatorNeg.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgSignificatorNeg.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgSignificatorNeg.BackgroundColor = System.Drawing.Color.Pink
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgSignificatorNeg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgSignificatorNeg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSignificatorNeg.Location = New System.Drawing.Point(145, 509)
        Me.dgSignificatorNeg.Name = "dgSignificatorNeg"
        Me.dgSignificatorNeg.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgSignificatorNeg.Size = New System.Drawing.Size(661, 111)
        Me.dgSignificatorNeg.TabIndex = 64
        Me.dgSignificatorNeg.Visible = False
        '
        'chk6Fold
        '
        Me.chk6Fold.AutoSize = True
        Me.chk6Fold.Location = New System.Drawing.Point(246, 332)
        Me.chk6Fold.Name = "chk6Fold"
        Me.chk6Fold.Size = New System.Drawing.Size(66, 21)
        Me.chk6Fold.TabIndex = 65
        Me.chk6Fold.Text = "6 Fold"
        Me.chk6Fold.UseVisualStyleBackColor = True
        Me.chk6Fold.Visible = False
        '
        'chkCSLIn
        '
        Me.chkCSLIn.AutoSize = True
        Me.chkCSLIn.Location = New System.Drawing.Point(12, 606)
        Me.chkCSLIn.Name = "chkCSLIn"
        Me.chkCSLIn.Size = New System.Drawing.Size(53, 21)
        Me.chkCSLIn.TabIndex = 66
        Me.chkCSLIn.Text = "CSL"
        Me.chkCSLIn.UseVisualStyleBackColor = True
        Me.chkCSLIn.Visible = False
        '
        'btnPasteFile
        '
        Me.btnPasteFile.Location = New System.Drawing.Point(1108, 106)
        Me.btnPasteFile.Name = "btnPasteFile"
        Me.btnPasteFile.Size = New System.Drawing.Size(125, 29)
        Me.btnPasteFile.TabIndex = 67
        Me.btnPasteFile.Text = "Paste File"
        Me.btnPasteFile.UseVisualStyleBackColor = True
        '
        'btnCusp
        '
        Me.btnCusp.Location = New System.Drawing.Point(1108, 141)
        Me.btnCusp.Name = "btnCusp"
        Me.btnCusp.Size = New System.Drawing.Size(125, 29)
        Me.btnCusp.TabIndex = 68
        Me.btnCusp.Text = "Cusps"
        Me.btnCusp.UseVisualStyleBackColor = True
        '
        'btnCuspPrediction
        '
        Me.btnCuspPrediction.Location = New System.Drawing.Point(1108, 176)
        Me.btnCuspPrediction.Name = "btnCuspPrediction"
        Me.btnCuspPrediction.Size = New System.Drawing.Size(125, 29)
        Me.btnCuspPrediction.TabIndex = 69
        Me.btnCuspPrediction.Text = "Cusp Prediction"
        Me.btnCuspPrediction.UseVisualStyleBackColor = True
        '
        'btn3Nhalf
        '
        Me.btn3Nhalf.Location = New System.Drawing.Point(1108, 211)
        Me.btn3Nhalf.Name = "btn3Nhalf"
        Me.btn3Nhalf.Size = New System.Drawing.Size(125, 29)
        Me.btn3Nhalf.TabIndex = 70
        Me.btn3Nhalf.Text = "3 N Half"
        Me.btn3Nhalf.UseVisualStyleBackColor = True
        '
        'btnPrediction
        '
        Me.btnPrediction.Location = New System.Drawing.Point(1108, 246)
        Me.btnPrediction.Name = "btnPrediction"
        Me.btnPrediction.Size = New System.Drawing.Size(125, 29)
        Me.btnPrediction.TabIndex = 71
        Me.btnPrediction.Text = "Prediction"
        Me.btnPrediction.UseVisualStyleBackColor = True
        '
        'btnDasha
        '
        Me.btnDasha.Location = New System.Drawing.Point(1108, 281)
        Me.btnDasha.Name = "btnDasha"
        Me.btnDasha.Size = New System.Drawing.Size(125, 29)
        Me.btnDasha.TabIndex = 72
        Me.btnDasha.Text = "Dasha"
        Me.btnDasha.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(1108, 316)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(125, 29)
        Me.btnExport.TabIndex = 73
        Me.btnExport.Text = "Export"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1284, 661)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnDasha)
        Me.Controls.Add(Me.btnPrediction)
        Me.Controls.Add(Me.btn3Nhalf)
        Me.Controls.Add(Me.btnCuspPrediction)
        Me.Controls.Add(Me.btnCusp)
        Me.Controls.Add(Me.btnPasteFile)
        Me.Controls.Add(Me.chkCSLIn)
        Me.Controls.Add(Me.chk6Fold)
        Me.Controls.Add(Me.dgSignificatorNeg)
        Me.Controls.Add(Me.btnRefreshSignificators)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtRulingPlanets)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtCommonPlanets)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.chkLstCSLNeg)
        Me.Controls.Add(Me.btnTiming)
        Me.Controls.Add(Me.btnChkPromise)
        Me.Controls.Add(Me.lblAspectResult2)
        Me.Controls.Add(Me.lblAspectResult1)
        Me.Controls.Add(Me.ddlPD)
        Me.Controls.Add(Me.ddlAD)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ddlMD)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ddlCSLAsPlanet)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ddlCSL)
        Me.Controls.Add(Me.chkLstCSL)
        Me.Controls.Add(Me.dgSignificator)
        Me.Controls.Add(Me.dgPromise)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ddlMatter)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dgPlanets)
        Me.Controls.Add(Me.dgCusps)
        Me.Controls.Add(Me.DataGridView4)
        Me.Controls.Add(Me.DataGridView3)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.btnLoadFile)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.Name = "FrmMain"
        Me.Text = "Selvalix Ji - A Free K P Astro Utility [By Jyotish Acharya Syrodex Ji] V 1.0"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgPlanets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgCusps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgPromise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgSignificator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgSignificatorNeg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents btnLoadFile As Button
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents DataGridView3 As DataGridView
    Friend WithEvents DataGridView4 As DataGridView
    Friend WithEvents dgPlanets As DataGridView
    Friend WithEvents dgCusps As DataGridView
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents ddlMatter As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents dgPromise As DataGridView
    Friend WithEvents dgSignificator As DataGridView
    Friend WithEvents chkLstCSL As CheckedListBox
    Friend WithEvents ddlCSLAsPlanet As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents ddlCSL As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents ddlMD As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents ddlAD As ComboBox
    Friend WithEvents ddlPD As ComboBox
    Friend WithEvents lblAspectResult1 As Label
    Friend WithEvents lblAspectResult2 As Label
    Friend WithEvents btnChkPromise As Button
    Friend WithEvents btnTiming As Button
    Friend WithEvents chkLstCSLNeg As CheckedListBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents txtCommonPlanets As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents txtRulingPlanets As TextBox
    Friend WithEvents btnRefreshSignificators As Button
    Friend WithEvents dgSignificatorNeg As DataGridView
    Friend WithEvents chk6Fold As CheckBox
    Friend WithEvents chkCSLIn As CheckBox
    Friend WithEvents btnPasteFile As Button
    Friend WithEvents btnCusp As Button
    Friend WithEvents btnCuspPrediction As Button
    Friend WithEvents btn3Nhalf As Button
    Friend WithEvents btnPrediction As Button
    Friend WithEvents btnDasha As Button
    Friend WithEvents btnExport As Button
End Class
