<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Settings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Settings))
        Me.txtInDir = New System.Windows.Forms.TextBox()
        Me.txtOutDir = New System.Windows.Forms.TextBox()
        Me.lblOutD = New System.Windows.Forms.Label()
        Me.lblInD = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cbBatchProcessingMode = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtInDir
        '
        Me.txtInDir.BackColor = System.Drawing.Color.White
        Me.txtInDir.Enabled = False
        Me.txtInDir.Location = New System.Drawing.Point(12, 63)
        Me.txtInDir.Name = "txtInDir"
        Me.txtInDir.ReadOnly = True
        Me.txtInDir.Size = New System.Drawing.Size(430, 20)
        Me.txtInDir.TabIndex = 0
        '
        'txtOutDir
        '
        Me.txtOutDir.BackColor = System.Drawing.Color.White
        Me.txtOutDir.Enabled = False
        Me.txtOutDir.Location = New System.Drawing.Point(12, 119)
        Me.txtOutDir.Name = "txtOutDir"
        Me.txtOutDir.ReadOnly = True
        Me.txtOutDir.Size = New System.Drawing.Size(430, 20)
        Me.txtOutDir.TabIndex = 1
        '
        'lblOutD
        '
        Me.lblOutD.AutoSize = True
        Me.lblOutD.Enabled = False
        Me.lblOutD.Location = New System.Drawing.Point(12, 103)
        Me.lblOutD.Name = "lblOutD"
        Me.lblOutD.Size = New System.Drawing.Size(87, 13)
        Me.lblOutD.TabIndex = 2
        Me.lblOutD.Text = "Output Directory:"
        '
        'lblInD
        '
        Me.lblInD.AutoSize = True
        Me.lblInD.Enabled = False
        Me.lblInD.Location = New System.Drawing.Point(12, 47)
        Me.lblInD.Name = "lblInD"
        Me.lblInD.Size = New System.Drawing.Size(79, 13)
        Me.lblInD.TabIndex = 3
        Me.lblInD.Text = "Input Directory:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(461, 61)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 23)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "D"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cbBatchProcessingMode
        '
        Me.cbBatchProcessingMode.AutoSize = True
        Me.cbBatchProcessingMode.Location = New System.Drawing.Point(15, 17)
        Me.cbBatchProcessingMode.Name = "cbBatchProcessingMode"
        Me.cbBatchProcessingMode.Size = New System.Drawing.Size(175, 17)
        Me.cbBatchProcessingMode.TabIndex = 5
        Me.cbBatchProcessingMode.Text = "Enable Batch Processing Mode"
        Me.cbBatchProcessingMode.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(217, 159)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(461, 119)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 23)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "D"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(510, 193)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cbBatchProcessingMode)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblInD)
        Me.Controls.Add(Me.lblOutD)
        Me.Controls.Add(Me.txtOutDir)
        Me.Controls.Add(Me.txtInDir)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Settings"
        Me.Text = "Batch Processing"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtInDir As System.Windows.Forms.TextBox
    Friend WithEvents txtOutDir As System.Windows.Forms.TextBox
    Friend WithEvents lblOutD As System.Windows.Forms.Label
    Friend WithEvents lblInD As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cbBatchProcessingMode As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
