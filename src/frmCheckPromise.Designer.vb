<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCheckPromise
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.dgCusps = New System.Windows.Forms.DataGridView()
        Me.dgCuspsExt = New System.Windows.Forms.DataGridView()
        Me.chkLstCSL = New System.Windows.Forms.CheckedListBox()
        Me.dgSignificator = New System.Windows.Forms.DataGridView()
        Me.btnSignificator = New System.Windows.Forms.Button()
        Me.dgPlanetsConsolidate = New System.Windows.Forms.DataGridView()
        CType(Me.dgCusps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgCuspsExt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgSignificator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgPlanetsConsolidate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgCusps
        '
        Me.dgCusps.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgCusps.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgCusps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCusps.Location = New System.Drawing.Point(8, 8)
        Me.dgCusps.Name = "dgCusps"
        Me.dgCusps.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgCusps.Size = New System.Drawing.Size(322, 286)
        Me.dgCusps.TabIndex = 5
        '
        'dgCuspsExt
        '
        Me.dgCuspsExt.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgCuspsExt.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgCuspsExt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCuspsExt.Location = New System.Drawing.Point(337, 8)
        Me.dgCuspsExt.Name = "dgCuspsExt"
        Me.dgCuspsExt.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgCuspsExt.Size = New System.Drawing.Size(954, 286)
        Me.dgCuspsExt.TabIndex = 6
        '
        'chkLstCSL
        '
        Me.chkLstCSL.FormattingEnabled = True
        Me.chkLstCSL.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.chkLstCSL.Location = New System.Drawing.Point(8, 305)
        Me.chkLstCSL.Name = "chkLstCSL"
        Me.chkLstCSL.Size = New System.Drawing.Size(61, 228)
        Me.chkLstCSL.TabIndex = 37
        '
        'dgSignificator
        '
        Me.dgSignificator.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgSignificator.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgSignificator.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSignificator.Location = New System.Drawing.Point(76, 305)
        Me.dgSignificator.Name = "dgSignificator"
        Me.dgSignificator.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgSignificator.Size = New System.Drawing.Size(689, 316)
        Me.dgSignificator.TabIndex = 36
        '
        'btnSignificator
        '
        Me.btnSignificator.Location = New System.Drawing.Point(8, 541)
        Me.btnSignificator.Name = "btnSignificator"
        Me.btnSignificator.Size = New System.Drawing.Size(62, 27)
        Me.btnSignificator.TabIndex = 38
        Me.btnSignificator.Text = "Go"
        Me.btnSignificator.UseVisualStyleBackColor = True
        '
        'dgPlanetsConsolidate
        '
        Me.dgPlanetsConsolidate.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgPlanetsConsolidate.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgPlanetsConsolidate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPlanetsConsolidate.Location = New System.Drawing.Point(804, 305)
        Me.dgPlanetsConsolidate.Name = "dgPlanetsConsolidate"
        Me.dgPlanetsConsolidate.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgPlanetsConsolidate.Size = New System.Drawing.Size(361, 286)
        Me.dgPlanetsConsolidate.TabIndex = 39
        '
        'frmCheckPromise
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1366, 749)
        Me.Controls.Add(Me.dgPlanetsConsolidate)
        Me.Controls.Add(Me.btnSignificator)
        Me.Controls.Add(Me.chkLstCSL)
        Me.Controls.Add(Me.dgSignificator)
        Me.Controls.Add(Me.dgCuspsExt)
        Me.Controls.Add(Me.dgCusps)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmCheckPromise"
        Me.Text = "Check Promise"
        CType(Me.dgCusps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgCuspsExt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgSignificator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgPlanetsConsolidate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgCusps As DataGridView
    Friend WithEvents dgCuspsExt As DataGridView
    Friend WithEvents chkLstCSL As CheckedListBox
    Friend WithEvents dgSignificator As DataGridView
    Friend WithEvents btnSignificator As Button
    Friend WithEvents dgPlanetsConsolidate As DataGridView
End Class
