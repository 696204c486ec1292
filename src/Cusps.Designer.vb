<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Cusps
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
        Me.dgCusps = New System.Windows.Forms.DataGridView()
        Me.btnLookup = New System.Windows.Forms.Button()
        Me.btnCusps = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCsl = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ddlCSL = New System.Windows.Forms.ComboBox()
        Me.btnGo = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblStarLord = New System.Windows.Forms.Label()
        Me.lblSubLord = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnGoPlanet = New System.Windows.Forms.Button()
        Me.ddlPlanet = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblAspects = New System.Windows.Forms.Label()
        Me.ddlMatter = New System.Windows.Forms.ComboBox()
        Me.dgCuspDetails = New System.Windows.Forms.DataGridView()
        Me.btnCheckContext = New System.Windows.Forms.Button()
        Me.dgCuspCoRuler = New System.Windows.Forms.DataGridView()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ddlCSLDesc = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ddlPlanetDesc = New System.Windows.Forms.ComboBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.dgCuspLordStarLord = New System.Windows.Forms.DataGridView()
        CType(Me.dgCusps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgCuspDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgCuspCoRuler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgCuspLordStarLord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgCusps
        '
        Me.dgCusps.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgCusps.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgCusps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCusps.Location = New System.Drawing.Point(12, 31)
        Me.dgCusps.Name = "dgCusps"
        Me.dgCusps.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgCusps.Size = New System.Drawing.Size(487, 280)
        Me.dgCusps.TabIndex = 4
        '
        'btnLookup
        '
        Me.btnLookup.Location = New System.Drawing.Point(98, 4)
        Me.btnLookup.Name = "btnLookup"
        Me.btnLookup.Size = New System.Drawing.Size(80, 23)
        Me.btnLookup.TabIndex = 5
        Me.btnLookup.Text = "Lookup"
        Me.btnLookup.UseVisualStyleBackColor = True
        '
        'btnCusps
        '
        Me.btnCusps.Location = New System.Drawing.Point(12, 4)
        Me.btnCusps.Name = "btnCusps"
        Me.btnCusps.Size = New System.Drawing.Size(80, 23)
        Me.btnCusps.TabIndex = 6
        Me.btnCusps.Text = "Cusps"
        Me.btnCusps.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(270, 333)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Cusp Sub Lord"
        '
        'lblCsl
        '
        Me.lblCsl.AutoSize = True
        Me.lblCsl.Location = New System.Drawing.Point(379, 333)
        Me.lblCsl.Name = "lblCsl"
        Me.lblCsl.Size = New System.Drawing.Size(27, 13)
        Me.lblCsl.TabIndex = 8
        Me.lblCsl.Text = "CSL"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 360)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Cusp Sub Lord"
        '
        'ddlCSL
        '
        Me.ddlCSL.FormattingEnabled = True
        Me.ddlCSL.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.ddlCSL.Location = New System.Drawing.Point(95, 357)
        Me.ddlCSL.Name = "ddlCSL"
        Me.ddlCSL.Size = New System.Drawing.Size(42, 21)
        Me.ddlCSL.TabIndex = 10
        Me.ddlCSL.Text = "1"
        '
        'btnGo
        '
        Me.btnGo.Location = New System.Drawing.Point(143, 357)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(47, 23)
        Me.btnGo.TabIndex = 11
        Me.btnGo.Text = "Go"
        Me.btnGo.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(270, 355)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Star Lord of CSL"
        '
        'lblStarLord
        '
        Me.lblStarLord.AutoSize = True
        Me.lblStarLord.Location = New System.Drawing.Point(379, 355)
        Me.lblStarLord.Name = "lblStarLord"
        Me.lblStarLord.Size = New System.Drawing.Size(50, 13)
        Me.lblStarLord.TabIndex = 13
        Me.lblStarLord.Text = "Star Lord"
        '
        'lblSubLord
        '
        Me.lblSubLord.AutoSize = True
        Me.lblSubLord.Location = New System.Drawing.Point(379, 378)
        Me.lblSubLord.Name = "lblSubLord"
        Me.lblSubLord.Size = New System.Drawing.Size(50, 13)
        Me.lblSubLord.TabIndex = 15
        Me.lblSubLord.Text = "Sub Lord"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(270, 378)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Sub Lord of CSL"
        '
        'btnGoPlanet
        '
        Me.btnGoPlanet.Location = New System.Drawing.Point(143, 386)
        Me.btnGoPlanet.Name = "btnGoPlanet"
        Me.btnGoPlanet.Size = New System.Drawing.Size(47, 23)
        Me.btnGoPlanet.TabIndex = 18
        Me.btnGoPlanet.Text = "Go"
        Me.btnGoPlanet.UseVisualStyleBackColor = True
        '
        'ddlPlanet
        '
        Me.ddlPlanet.FormattingEnabled = True
        Me.ddlPlanet.Items.AddRange(New Object() {"Su", "Mo", "Ma", "Me", "Ju", "Ve", "Sa", "Ra", "Ke"})
        Me.ddlPlanet.Location = New System.Drawing.Point(95, 386)
        Me.ddlPlanet.Name = "ddlPlanet"
        Me.ddlPlanet.Size = New System.Drawing.Size(42, 21)
        Me.ddlPlanet.TabIndex = 17
        Me.ddlPlanet.Text = "Su"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 389)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Planet"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(270, 400)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Aspects"
        '
        'lblAspects
        '
        Me.lblAspects.AutoSize = True
        Me.lblAspects.Location = New System.Drawing.Point(379, 400)
        Me.lblAspects.Name = "lblAspects"
        Me.lblAspects.Size = New System.Drawing.Size(45, 13)
        Me.lblAspects.TabIndex = 20
        Me.lblAspects.Text = "Aspects"
        '
        'ddlMatter
        '
        Me.ddlMatter.FormattingEnabled = True
        Me.ddlMatter.Items.AddRange(New Object() {"Marriage", "Money", "Kids", "Health"})
        Me.ddlMatter.Location = New System.Drawing.Point(12, 330)
        Me.ddlMatter.Name = "ddlMatter"
        Me.ddlMatter.Size = New System.Drawing.Size(178, 21)
        Me.ddlMatter.TabIndex = 21
        Me.ddlMatter.Text = "Marriage"
        '
        'dgCuspDetails
        '
        Me.dgCuspDetails.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgCuspDetails.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgCuspDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCuspDetails.Location = New System.Drawing.Point(326, 448)
        Me.dgCuspDetails.Name = "dgCuspDetails"
        Me.dgCuspDetails.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgCuspDetails.Size = New System.Drawing.Size(308, 168)
        Me.dgCuspDetails.TabIndex = 22
        '
        'btnCheckContext
        '
        Me.btnCheckContext.Location = New System.Drawing.Point(197, 330)
        Me.btnCheckContext.Name = "btnCheckContext"
        Me.btnCheckContext.Size = New System.Drawing.Size(47, 23)
        Me.btnCheckContext.TabIndex = 23
        Me.btnCheckContext.Text = "Go"
        Me.btnCheckContext.UseVisualStyleBackColor = True
        '
        'dgCuspCoRuler
        '
        Me.dgCuspCoRuler.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgCuspCoRuler.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgCuspCoRuler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCuspCoRuler.Location = New System.Drawing.Point(12, 448)
        Me.dgCuspCoRuler.Name = "dgCuspCoRuler"
        Me.dgCuspCoRuler.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgCuspCoRuler.Size = New System.Drawing.Size(308, 168)
        Me.dgCuspCoRuler.TabIndex = 24
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 428)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Cusp Co-Ruler"
        '
        'ddlCSLDesc
        '
        Me.ddlCSLDesc.FormattingEnabled = True
        Me.ddlCSLDesc.Items.AddRange(New Object() {"Su", "Mo", "Ma", "Me", "Ju", "Ve", "Sa", "Ra", "Ke"})
        Me.ddlCSLDesc.Location = New System.Drawing.Point(748, 31)
        Me.ddlCSLDesc.Name = "ddlCSLDesc"
        Me.ddlCSLDesc.Size = New System.Drawing.Size(42, 21)
        Me.ddlCSLDesc.TabIndex = 27
        Me.ddlCSLDesc.Text = "Su"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(650, 34)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 13)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "CSL"
        '
        'ddlPlanetDesc
        '
        Me.ddlPlanetDesc.FormattingEnabled = True
        Me.ddlPlanetDesc.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.ddlPlanetDesc.Location = New System.Drawing.Point(695, 31)
        Me.ddlPlanetDesc.Name = "ddlPlanetDesc"
        Me.ddlPlanetDesc.Size = New System.Drawing.Size(42, 21)
        Me.ddlPlanetDesc.TabIndex = 28
        Me.ddlPlanetDesc.Text = "1"
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(561, 31)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(73, 23)
        Me.btnRefresh.TabIndex = 29
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'dgCuspLordStarLord
        '
        Me.dgCuspLordStarLord.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgCuspLordStarLord.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgCuspLordStarLord.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCuspLordStarLord.Location = New System.Drawing.Point(561, 60)
        Me.dgCuspLordStarLord.Name = "dgCuspLordStarLord"
        Me.dgCuspLordStarLord.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgCuspLordStarLord.Size = New System.Drawing.Size(650, 251)
        Me.dgCuspLordStarLord.TabIndex = 4
        '
        'Cusps
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1223, 711)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.ddlPlanetDesc)
        Me.Controls.Add(Me.ddlCSLDesc)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.dgCuspCoRuler)
        Me.Controls.Add(Me.btnCheckContext)
        Me.Controls.Add(Me.dgCuspDetails)
        Me.Controls.Add(Me.ddlMatter)
        Me.Controls.Add(Me.lblAspects)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnGoPlanet)
        Me.Controls.Add(Me.ddlPlanet)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblSubLord)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblStarLord)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnGo)
        Me.Controls.Add(Me.ddlCSL)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblCsl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCusps)
        Me.Controls.Add(Me.btnLookup)
        Me.Controls.Add(Me.dgCuspLordStarLord)
        Me.Controls.Add(Me.dgCusps)
        Me.Name = "Cusps"
        Me.Text = "Cusps"
        CType(Me.dgCusps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgCuspDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgCuspCoRuler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgCuspLordStarLord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgCusps As DataGridView
    Friend WithEvents btnLookup As Button
    Friend WithEvents btnCusps As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents lblCsl As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ddlCSL As ComboBox
    Friend WithEvents btnGo As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents lblStarLord As Label
    Friend WithEvents lblSubLord As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents btnGoPlanet As Button
    Friend WithEvents ddlPlanet As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents lblAspects As Label
    Friend WithEvents ddlMatter As ComboBox
    Friend WithEvents dgCuspDetails As DataGridView
    Friend WithEvents btnCheckContext As Button
    Friend WithEvents dgCuspCoRuler As DataGridView
    Friend WithEvents Label7 As Label
    Friend WithEvents ddlCSLDesc As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents ddlPlanetDesc As ComboBox
    Friend WithEvents btnRefresh As Button
    Friend WithEvents dgCuspLordStarLord As DataGridView
End Class
