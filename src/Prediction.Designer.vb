<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Prediction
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
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ddlCSL1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ddlCSL2 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ddlCSL3 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ddlCSL4 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ddlCSL5 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ddlCSL6 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ddlCSL7 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ddlCSL12 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ddlCSL11 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ddlCSL10 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ddlCSL9 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ddlCSL8 = New System.Windows.Forms.ComboBox()
        Me.dgPromise = New System.Windows.Forms.DataGridView()
        CType(Me.dgPromise, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 13)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "1 CSL"
        '
        'ddlCSL1
        '
        Me.ddlCSL1.FormattingEnabled = True
        Me.ddlCSL1.Items.AddRange(New Object() {"Su", "Mo", "Ma", "Me", "Ju", "Ve", "Sa", "Ra", "Ke"})
        Me.ddlCSL1.Location = New System.Drawing.Point(57, 5)
        Me.ddlCSL1.Name = "ddlCSL1"
        Me.ddlCSL1.Size = New System.Drawing.Size(42, 21)
        Me.ddlCSL1.TabIndex = 32
        Me.ddlCSL1.Text = "Su"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "2 CSL"
        '
        'ddlCSL2
        '
        Me.ddlCSL2.FormattingEnabled = True
        Me.ddlCSL2.Items.AddRange(New Object() {"Su", "Mo", "Ma", "Me", "Ju", "Ve", "Sa", "Ra", "Ke"})
        Me.ddlCSL2.Location = New System.Drawing.Point(57, 32)
        Me.ddlCSL2.Name = "ddlCSL2"
        Me.ddlCSL2.Size = New System.Drawing.Size(42, 21)
        Me.ddlCSL2.TabIndex = 34
        Me.ddlCSL2.Text = "Su"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "3 CSL"
        '
        'ddlCSL3
        '
        Me.ddlCSL3.FormattingEnabled = True
        Me.ddlCSL3.Items.AddRange(New Object() {"Su", "Mo", "Ma", "Me", "Ju", "Ve", "Sa", "Ra", "Ke"})
        Me.ddlCSL3.Location = New System.Drawing.Point(57, 59)
        Me.ddlCSL3.Name = "ddlCSL3"
        Me.ddlCSL3.Size = New System.Drawing.Size(42, 21)
        Me.ddlCSL3.TabIndex = 36
        Me.ddlCSL3.Text = "Su"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 39
        Me.Label3.Text = "4 CSL"
        '
        'ddlCSL4
        '
        Me.ddlCSL4.FormattingEnabled = True
        Me.ddlCSL4.Items.AddRange(New Object() {"Su", "Mo", "Ma", "Me", "Ju", "Ve", "Sa", "Ra", "Ke"})
        Me.ddlCSL4.Location = New System.Drawing.Point(57, 86)
        Me.ddlCSL4.Name = "ddlCSL4"
        Me.ddlCSL4.Size = New System.Drawing.Size(42, 21)
        Me.ddlCSL4.TabIndex = 38
        Me.ddlCSL4.Text = "Su"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "5 CSL"
        '
        'ddlCSL5
        '
        Me.ddlCSL5.FormattingEnabled = True
        Me.ddlCSL5.Items.AddRange(New Object() {"Su", "Mo", "Ma", "Me", "Ju", "Ve", "Sa", "Ra", "Ke"})
        Me.ddlCSL5.Location = New System.Drawing.Point(57, 113)
        Me.ddlCSL5.Name = "ddlCSL5"
        Me.ddlCSL5.Size = New System.Drawing.Size(42, 21)
        Me.ddlCSL5.TabIndex = 40
        Me.ddlCSL5.Text = "Su"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 143)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 13)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "6 CSL"
        '
        'ddlCSL6
        '
        Me.ddlCSL6.FormattingEnabled = True
        Me.ddlCSL6.Items.AddRange(New Object() {"Su", "Mo", "Ma", "Me", "Ju", "Ve", "Sa", "Ra", "Ke"})
        Me.ddlCSL6.Location = New System.Drawing.Point(57, 140)
        Me.ddlCSL6.Name = "ddlCSL6"
        Me.ddlCSL6.Size = New System.Drawing.Size(42, 21)
        Me.ddlCSL6.TabIndex = 42
        Me.ddlCSL6.Text = "Su"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 170)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 13)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "7 CSL"
        '
        'ddlCSL7
        '
        Me.ddlCSL7.FormattingEnabled = True
        Me.ddlCSL7.Items.AddRange(New Object() {"Su", "Mo", "Ma", "Me", "Ju", "Ve", "Sa", "Ra", "Ke"})
        Me.ddlCSL7.Location = New System.Drawing.Point(57, 167)
        Me.ddlCSL7.Name = "ddlCSL7"
        Me.ddlCSL7.Size = New System.Drawing.Size(42, 21)
        Me.ddlCSL7.TabIndex = 44
        Me.ddlCSL7.Text = "Su"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 307)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 55
        Me.Label7.Text = "12 CSL"
        '
        'ddlCSL12
        '
        Me.ddlCSL12.FormattingEnabled = True
        Me.ddlCSL12.Items.AddRange(New Object() {"Su", "Mo", "Ma", "Me", "Ju", "Ve", "Sa", "Ra", "Ke"})
        Me.ddlCSL12.Location = New System.Drawing.Point(57, 304)
        Me.ddlCSL12.Name = "ddlCSL12"
        Me.ddlCSL12.Size = New System.Drawing.Size(42, 21)
        Me.ddlCSL12.TabIndex = 54
        Me.ddlCSL12.Text = "Su"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 280)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 13)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = "11 CSL"
        '
        'ddlCSL11
        '
        Me.ddlCSL11.FormattingEnabled = True
        Me.ddlCSL11.Items.AddRange(New Object() {"Su", "Mo", "Ma", "Me", "Ju", "Ve", "Sa", "Ra", "Ke"})
        Me.ddlCSL11.Location = New System.Drawing.Point(57, 277)
        Me.ddlCSL11.Name = "ddlCSL11"
        Me.ddlCSL11.Size = New System.Drawing.Size(42, 21)
        Me.ddlCSL11.TabIndex = 52
        Me.ddlCSL11.Text = "Su"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 253)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.TabIndex = 51
        Me.Label10.Text = "10 CSL"
        '
        'ddlCSL10
        '
        Me.ddlCSL10.FormattingEnabled = True
        Me.ddlCSL10.Items.AddRange(New Object() {"Su", "Mo", "Ma", "Me", "Ju", "Ve", "Sa", "Ra", "Ke"})
        Me.ddlCSL10.Location = New System.Drawing.Point(57, 250)
        Me.ddlCSL10.Name = "ddlCSL10"
        Me.ddlCSL10.Size = New System.Drawing.Size(42, 21)
        Me.ddlCSL10.TabIndex = 50
        Me.ddlCSL10.Text = "Su"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 226)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 13)
        Me.Label11.TabIndex = 49
        Me.Label11.Text = "9 CSL"
        '
        'ddlCSL9
        '
        Me.ddlCSL9.FormattingEnabled = True
        Me.ddlCSL9.Items.AddRange(New Object() {"Su", "Mo", "Ma", "Me", "Ju", "Ve", "Sa", "Ra", "Ke"})
        Me.ddlCSL9.Location = New System.Drawing.Point(57, 223)
        Me.ddlCSL9.Name = "ddlCSL9"
        Me.ddlCSL9.Size = New System.Drawing.Size(42, 21)
        Me.ddlCSL9.TabIndex = 48
        Me.ddlCSL9.Text = "Su"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 199)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 13)
        Me.Label12.TabIndex = 47
        Me.Label12.Text = "8 CSL"
        '
        'ddlCSL8
        '
        Me.ddlCSL8.FormattingEnabled = True
        Me.ddlCSL8.Items.AddRange(New Object() {"Su", "Mo", "Ma", "Me", "Ju", "Ve", "Sa", "Ra", "Ke"})
        Me.ddlCSL8.Location = New System.Drawing.Point(57, 196)
        Me.ddlCSL8.Name = "ddlCSL8"
        Me.ddlCSL8.Size = New System.Drawing.Size(42, 21)
        Me.ddlCSL8.TabIndex = 46
        Me.ddlCSL8.Text = "Su"
        '
        'dgPromise
        '
        Me.dgPromise.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgPromise.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgPromise.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPromise.Location = New System.Drawing.Point(105, 5)
        Me.dgPromise.Name = "dgPromise"
        Me.dgPromise.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgPromise.Size = New System.Drawing.Size(816, 320)
        Me.dgPromise.TabIndex = 56
        '
        'Prediction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(924, 343)
        Me.Controls.Add(Me.dgPromise)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ddlCSL12)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ddlCSL11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ddlCSL10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ddlCSL9)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ddlCSL8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ddlCSL7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ddlCSL6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ddlCSL5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ddlCSL4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ddlCSL3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ddlCSL2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ddlCSL1)
        Me.Name = "Prediction"
        Me.Text = "Prediction"
        CType(Me.dgPromise, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label8 As Label
    Friend WithEvents ddlCSL1 As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ddlCSL2 As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ddlCSL3 As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents ddlCSL4 As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ddlCSL5 As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents ddlCSL6 As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents ddlCSL7 As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents ddlCSL12 As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents ddlCSL11 As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents ddlCSL10 As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents ddlCSL9 As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents ddlCSL8 As ComboBox
    Friend WithEvents dgPromise As DataGridView
End Class
