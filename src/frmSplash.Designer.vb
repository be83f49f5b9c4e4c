<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplash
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplash))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pctFB = New System.Windows.Forms.PictureBox()
        Me.pctTwitter = New System.Windows.Forms.PictureBox()
        Me.lblDesc1 = New System.Windows.Forms.Label()
        Me.pctURL = New System.Windows.Forms.PictureBox()
        Me.tltWeb = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblDesc2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctFB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctTwitter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctURL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(2, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(545, 148)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 30
        '
        'pctFB
        '
        Me.pctFB.Image = CType(resources.GetObject("pctFB.Image"), System.Drawing.Image)
        Me.pctFB.Location = New System.Drawing.Point(90, 243)
        Me.pctFB.Name = "pctFB"
        Me.pctFB.Size = New System.Drawing.Size(33, 33)
        Me.pctFB.TabIndex = 3
        Me.pctFB.TabStop = False
        Me.tltWeb.SetToolTip(Me.pctFB, "Like us on Facebook!")
        '
        'pctTwitter
        '
        Me.pctTwitter.Image = CType(resources.GetObject("pctTwitter.Image"), System.Drawing.Image)
        Me.pctTwitter.Location = New System.Drawing.Point(51, 243)
        Me.pctTwitter.Name = "pctTwitter"
        Me.pctTwitter.Size = New System.Drawing.Size(33, 33)
        Me.pctTwitter.TabIndex = 4
        Me.pctTwitter.TabStop = False
        Me.tltWeb.SetToolTip(Me.pctTwitter, "Follow us on Twitter!")
        '
        'lblDesc1
        '
        Me.lblDesc1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesc1.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblDesc1.Location = New System.Drawing.Point(2, 155)
        Me.lblDesc1.Name = "lblDesc1"
        Me.lblDesc1.Size = New System.Drawing.Size(545, 28)
        Me.lblDesc1.TabIndex = 6
        Me.lblDesc1.Text = "Bei uns finden Sie Support, Hilfe, Beratung und die Lösung für ihr individuelles " & _
            "Excel-Problem."
        Me.lblDesc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pctURL
        '
        Me.pctURL.Image = CType(resources.GetObject("pctURL.Image"), System.Drawing.Image)
        Me.pctURL.Location = New System.Drawing.Point(12, 243)
        Me.pctURL.Name = "pctURL"
        Me.pctURL.Size = New System.Drawing.Size(33, 33)
        Me.pctURL.TabIndex = 7
        Me.pctURL.TabStop = False
        Me.tltWeb.SetToolTip(Me.pctURL, "Visit our website!")
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(467, 276)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 26)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "Schliessen"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblDesc2
        '
        Me.lblDesc2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesc2.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblDesc2.Location = New System.Drawing.Point(1, 178)
        Me.lblDesc2.Name = "lblDesc2"
        Me.lblDesc2.Size = New System.Drawing.Size(545, 57)
        Me.lblDesc2.TabIndex = 12
        Me.lblDesc2.Text = "Durch die Flexibilität von Excel programmieren wir für Sie in wenigen Tagen bereit" & _
            "s vollständig einsatzfähige Excel-Tools."
        Me.lblDesc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label1.Location = New System.Drawing.Point(123, 254)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(296, 22)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "http://www.office-help.example"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label2.Location = New System.Drawing.Point(125, 238)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(296, 22)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "http://www.vendor.example"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmSplash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(549, 303)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblDesc2)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.pctURL)
        Me.Controls.Add(Me.lblDesc1)
        Me.Controls.Add(Me.pctTwitter)
        Me.Controls.Add(Me.pctFB)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSplash"
        Me.Opacity = 0R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctFB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctTwitter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctURL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents pctFB As System.Windows.Forms.PictureBox
    Friend WithEvents pctTwitter As System.Windows.Forms.PictureBox
    Friend WithEvents lblDesc1 As System.Windows.Forms.Label
    Friend WithEvents pctURL As System.Windows.Forms.PictureBox
    Friend WithEvents tltWeb As System.Windows.Forms.ToolTip
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblDesc2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
