<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CuspsPrediction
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
        Me.ddlCSLDesc = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ddlPlanetDesc = New System.Windows.Forms.ComboBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.dgCuspLordStarLord = New System.Windows.Forms.DataGridView()
        Me.chkCSL = New System.Windows.Forms.CheckBox()
        Me.chkSRLCSL = New System.Windows.Forms.CheckBox()
        Me.chkSBLCSL = New System.Windows.Forms.CheckBox()
        CType(Me.dgCusps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgCuspLordStarLord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgCusps
        '
        Me.dgCusps.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgCusps.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgCusps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCusps.Location = New System.Drawing.Point(11, 172)
        Me.dgCusps.Name = "dgCusps"
        Me.dgCusps.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgCusps.Size = New System.Drawing.Size(983, 314)
        Me.dgCusps.TabIndex = 4
        '
        'ddlCSLDesc
        '
        Me.ddlCSLDesc.FormattingEnabled = True
        Me.ddlCSLDesc.Items.AddRange(New Object() {"Su", "Mo", "Ma", "Me", "Ju", "Ve", "Sa", "Ra", "Ke"})
        Me.ddlCSLDesc.Location = New System.Drawing.Point(105, 10)
        Me.ddlCSLDesc.Name = "ddlCSLDesc"
        Me.ddlCSLDesc.Size = New System.Drawing.Size(42, 21)
        Me.ddlCSLDesc.TabIndex = 27
        Me.ddlCSLDesc.Text = "Su"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 13)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "CSL"
        '
        'ddlPlanetDesc
        '
        Me.ddlPlanetDesc.FormattingEnabled = True
        Me.ddlPlanetDesc.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.ddlPlanetDesc.Location = New System.Drawing.Point(49, 10)
        Me.ddlPlanetDesc.Name = "ddlPlanetDesc"
        Me.ddlPlanetDesc.Size = New System.Drawing.Size(42, 21)
        Me.ddlPlanetDesc.TabIndex = 28
        Me.ddlPlanetDesc.Text = "1"
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(156, 10)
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
        Me.dgCuspLordStarLord.Location = New System.Drawing.Point(12, 45)
        Me.dgCuspLordStarLord.Name = "dgCuspLordStarLord"
        Me.dgCuspLordStarLord.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgCuspLordStarLord.Size = New System.Drawing.Size(983, 102)
        Me.dgCuspLordStarLord.TabIndex = 4
        '
        'chkCSL
        '
        Me.chkCSL.AutoSize = True
        Me.chkCSL.Checked = True
        Me.chkCSL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSL.Location = New System.Drawing.Point(272, 15)
        Me.chkCSL.Name = "chkCSL"
        Me.chkCSL.Size = New System.Drawing.Size(46, 17)
        Me.chkCSL.TabIndex = 30
        Me.chkCSL.Text = "CSL"
        Me.chkCSL.UseVisualStyleBackColor = True
        '
        'chkSRLCSL
        '
        Me.chkSRLCSL.AutoSize = True
        Me.chkSRLCSL.Checked = True
        Me.chkSRLCSL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSRLCSL.Location = New System.Drawing.Point(325, 15)
        Me.chkSRLCSL.Name = "chkSRLCSL"
        Me.chkSRLCSL.Size = New System.Drawing.Size(106, 17)
        Me.chkSRLCSL.TabIndex = 31
        Me.chkSRLCSL.Text = "Star Lord Of CSL"
        Me.chkSRLCSL.UseVisualStyleBackColor = True
        '
        'chkSBLCSL
        '
        Me.chkSBLCSL.AutoSize = True
        Me.chkSBLCSL.Checked = True
        Me.chkSBLCSL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSBLCSL.Location = New System.Drawing.Point(439, 16)
        Me.chkSBLCSL.Name = "chkSBLCSL"
        Me.chkSBLCSL.Size = New System.Drawing.Size(106, 17)
        Me.chkSBLCSL.TabIndex = 32
        Me.chkSBLCSL.Text = "Sub Lord Of CSL"
        Me.chkSBLCSL.UseVisualStyleBackColor = True
        '
        'CuspsPrediction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1011, 500)
        Me.Controls.Add(Me.chkSBLCSL)
        Me.Controls.Add(Me.chkSRLCSL)
        Me.Controls.Add(Me.chkCSL)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.ddlPlanetDesc)
        Me.Controls.Add(Me.ddlCSLDesc)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.dgCuspLordStarLord)
        Me.Controls.Add(Me.dgCusps)
        Me.Name = "CuspsPrediction"
        Me.Text = "Cusps"
        CType(Me.dgCusps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgCuspLordStarLord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgCusps As System.Windows.Forms.DataGridView
    Friend WithEvents ddlCSLDesc As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ddlPlanetDesc As System.Windows.Forms.ComboBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents dgCuspLordStarLord As System.Windows.Forms.DataGridView
    Friend WithEvents chkCSL As System.Windows.Forms.CheckBox
    Friend WithEvents chkSRLCSL As System.Windows.Forms.CheckBox
    Friend WithEvents chkSBLCSL As System.Windows.Forms.CheckBox
End Class
