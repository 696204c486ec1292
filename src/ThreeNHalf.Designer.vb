<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThreeNHalf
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
        Me.dgPlanets = New System.Windows.Forms.DataGridView()
        Me.dgFinal = New System.Windows.Forms.DataGridView()
        Me.ddlCSL = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dgPromise = New System.Windows.Forms.DataGridView()
        Me.ddlCSLAsPlanet = New System.Windows.Forms.ComboBox()
        Me.dgSignificator = New System.Windows.Forms.DataGridView()
        Me.chkLstCSL = New System.Windows.Forms.CheckedListBox()
        Me.ddlMatter = New System.Windows.Forms.ComboBox()
        Me.btnSignificator = New System.Windows.Forms.Button()
        Me.btnText = New System.Windows.Forms.Button()
        CType(Me.dgCusps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgPlanets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgFinal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgPromise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgSignificator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgCusps
        '
        Me.dgCusps.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgCusps.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgCusps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCusps.Location = New System.Drawing.Point(12, 12)
        Me.dgCusps.Name = "dgCusps"
        Me.dgCusps.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgCusps.Size = New System.Drawing.Size(260, 280)
        Me.dgCusps.TabIndex = 5
        '
        'dgPlanets
        '
        Me.dgPlanets.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgPlanets.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgPlanets.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPlanets.Location = New System.Drawing.Point(277, 12)
        Me.dgPlanets.Name = "dgPlanets"
        Me.dgPlanets.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgPlanets.Size = New System.Drawing.Size(268, 236)
        Me.dgPlanets.TabIndex = 6
        '
        'dgFinal
        '
        Me.dgFinal.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgFinal.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgFinal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgFinal.Location = New System.Drawing.Point(12, 298)
        Me.dgFinal.Name = "dgFinal"
        Me.dgFinal.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgFinal.Size = New System.Drawing.Size(389, 280)
        Me.dgFinal.TabIndex = 7
        '
        'ddlCSL
        '
        Me.ddlCSL.FormattingEnabled = True
        Me.ddlCSL.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.ddlCSL.Location = New System.Drawing.Point(586, 12)
        Me.ddlCSL.Name = "ddlCSL"
        Me.ddlCSL.Size = New System.Drawing.Size(42, 21)
        Me.ddlCSL.TabIndex = 29
        Me.ddlCSL.Text = "1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(550, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "CSL"
        '
        'dgPromise
        '
        Me.dgPromise.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgPromise.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgPromise.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPromise.Location = New System.Drawing.Point(552, 39)
        Me.dgPromise.Name = "dgPromise"
        Me.dgPromise.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgPromise.Size = New System.Drawing.Size(640, 236)
        Me.dgPromise.TabIndex = 31
        '
        'ddlCSLAsPlanet
        '
        Me.ddlCSLAsPlanet.FormattingEnabled = True
        Me.ddlCSLAsPlanet.Items.AddRange(New Object() {"Su", "Mo", "Ma", "Me", "Ju", "Ve", "Sa", "Ra", "Ke"})
        Me.ddlCSLAsPlanet.Location = New System.Drawing.Point(634, 12)
        Me.ddlCSLAsPlanet.Name = "ddlCSLAsPlanet"
        Me.ddlCSLAsPlanet.Size = New System.Drawing.Size(42, 21)
        Me.ddlCSLAsPlanet.TabIndex = 33
        Me.ddlCSLAsPlanet.Text = "Su"
        '
        'dgSignificator
        '
        Me.dgSignificator.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgSignificator.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgSignificator.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSignificator.Location = New System.Drawing.Point(552, 281)
        Me.dgSignificator.Name = "dgSignificator"
        Me.dgSignificator.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgSignificator.Size = New System.Drawing.Size(639, 346)
        Me.dgSignificator.TabIndex = 34
        '
        'chkLstCSL
        '
        Me.chkLstCSL.FormattingEnabled = True
        Me.chkLstCSL.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.chkLstCSL.Location = New System.Drawing.Point(407, 298)
        Me.chkLstCSL.Name = "chkLstCSL"
        Me.chkLstCSL.Size = New System.Drawing.Size(53, 274)
        Me.chkLstCSL.TabIndex = 35
        '
        'ddlMatter
        '
        Me.ddlMatter.FormattingEnabled = True
        Me.ddlMatter.Items.AddRange(New Object() {"Marriage", "Loan", "Foreign Travel", "Illness", "Child"})
        Me.ddlMatter.Location = New System.Drawing.Point(278, 254)
        Me.ddlMatter.Name = "ddlMatter"
        Me.ddlMatter.Size = New System.Drawing.Size(266, 21)
        Me.ddlMatter.TabIndex = 36
        '
        'btnSignificator
        '
        Me.btnSignificator.Location = New System.Drawing.Point(681, 10)
        Me.btnSignificator.Name = "btnSignificator"
        Me.btnSignificator.Size = New System.Drawing.Size(75, 23)
        Me.btnSignificator.TabIndex = 37
        Me.btnSignificator.Text = "Significators"
        Me.btnSignificator.UseVisualStyleBackColor = True
        '
        'btnText
        '
        Me.btnText.Location = New System.Drawing.Point(762, 12)
        Me.btnText.Name = "btnText"
        Me.btnText.Size = New System.Drawing.Size(75, 23)
        Me.btnText.TabIndex = 38
        Me.btnText.Text = "Get Text"
        Me.btnText.UseVisualStyleBackColor = True
        '
        'ThreeNHalf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1198, 639)
        Me.Controls.Add(Me.btnText)
        Me.Controls.Add(Me.btnSignificator)
        Me.Controls.Add(Me.ddlMatter)
        Me.Controls.Add(Me.chkLstCSL)
        Me.Controls.Add(Me.dgSignificator)
        Me.Controls.Add(Me.ddlCSLAsPlanet)
        Me.Controls.Add(Me.dgPromise)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ddlCSL)
        Me.Controls.Add(Me.dgFinal)
        Me.Controls.Add(Me.dgPlanets)
        Me.Controls.Add(Me.dgCusps)
        Me.Name = "ThreeNHalf"
        Me.Text = "ThreeNHalf"
        CType(Me.dgCusps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgPlanets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgFinal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgPromise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgSignificator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgCusps As DataGridView
    Friend WithEvents dgPlanets As DataGridView
    Friend WithEvents dgFinal As DataGridView
    Friend WithEvents ddlCSL As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents dgPromise As DataGridView
    Friend WithEvents ddlCSLAsPlanet As ComboBox
    Friend WithEvents dgSignificator As DataGridView
    Friend WithEvents chkLstCSL As CheckedListBox
    Friend WithEvents ddlMatter As ComboBox
    Friend WithEvents btnSignificator As Button
    Friend WithEvents btnText As Button
End Class
