<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form4))
        Me.Label1 = New System.Windows.Forms.Label
        Me.hd1 = New System.Windows.Forms.Label
        Me.hd2 = New System.Windows.Forms.Label
        Me.hd3 = New System.Windows.Forms.Label
        Me.regular = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.cikis = New System.Windows.Forms.Label
        Me.CommandLinkButton5 = New ELTAZA.CommandLinkButton
        Me.CommandLinkButton2 = New ELTAZA.CommandLinkButton
        Me.CommandLinkButton1 = New ELTAZA.CommandLinkButton
        Me.CommandLinkButton4 = New ELTAZA.CommandLinkButton
        Me.CommandLinkButton3 = New ELTAZA.CommandLinkButton
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label1.Location = New System.Drawing.Point(79, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(335, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "High definition is available for this media"
        '
        'hd1
        '
        Me.hd1.AutoSize = True
        Me.hd1.Location = New System.Drawing.Point(366, 5)
        Me.hd1.Name = "hd1"
        Me.hd1.Size = New System.Drawing.Size(25, 13)
        Me.hd1.TabIndex = 6
        Me.hd1.Text = "hd1"
        Me.hd1.Visible = False
        '
        'hd2
        '
        Me.hd2.AutoSize = True
        Me.hd2.Location = New System.Drawing.Point(364, 26)
        Me.hd2.Name = "hd2"
        Me.hd2.Size = New System.Drawing.Size(25, 13)
        Me.hd2.TabIndex = 7
        Me.hd2.Text = "hd2"
        Me.hd2.Visible = False
        '
        'hd3
        '
        Me.hd3.AutoSize = True
        Me.hd3.Location = New System.Drawing.Point(366, 51)
        Me.hd3.Name = "hd3"
        Me.hd3.Size = New System.Drawing.Size(25, 13)
        Me.hd3.TabIndex = 8
        Me.hd3.Text = "hd3"
        Me.hd3.Visible = False
        '
        'regular
        '
        Me.regular.AutoSize = True
        Me.regular.Location = New System.Drawing.Point(363, 73)
        Me.regular.Name = "regular"
        Me.regular.Size = New System.Drawing.Size(39, 13)
        Me.regular.TabIndex = 10
        Me.regular.Text = "regular"
        Me.regular.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(79, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(299, 17)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Which version would you like to download?"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(23, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'cikis
        '
        Me.cikis.AutoSize = True
        Me.cikis.Location = New System.Drawing.Point(17, 93)
        Me.cikis.Name = "cikis"
        Me.cikis.Size = New System.Drawing.Size(13, 13)
        Me.cikis.TabIndex = 13
        Me.cikis.Text = "0"
        Me.cikis.Visible = False
        '
        'CommandLinkButton5
        '
        Me.CommandLinkButton5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CommandLinkButton5.Location = New System.Drawing.Point(82, 65)
        Me.CommandLinkButton5.Name = "CommandLinkButton5"
        Me.CommandLinkButton5.Note = ""
        Me.CommandLinkButton5.Size = New System.Drawing.Size(277, 42)
        Me.CommandLinkButton5.TabIndex = 9
        Me.CommandLinkButton5.Text = "CommandLinkButton5"
        Me.CommandLinkButton5.UseVisualStyleBackColor = True
        '
        'CommandLinkButton2
        '
        Me.CommandLinkButton2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CommandLinkButton2.Location = New System.Drawing.Point(82, 257)
        Me.CommandLinkButton2.Name = "CommandLinkButton2"
        Me.CommandLinkButton2.Note = ""
        Me.CommandLinkButton2.Size = New System.Drawing.Size(277, 42)
        Me.CommandLinkButton2.TabIndex = 5
        Me.CommandLinkButton2.Text = "Cancel"
        Me.CommandLinkButton2.UseVisualStyleBackColor = True
        '
        'CommandLinkButton1
        '
        Me.CommandLinkButton1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CommandLinkButton1.Location = New System.Drawing.Point(82, 209)
        Me.CommandLinkButton1.Name = "CommandLinkButton1"
        Me.CommandLinkButton1.Note = ""
        Me.CommandLinkButton1.Size = New System.Drawing.Size(277, 42)
        Me.CommandLinkButton1.TabIndex = 4
        Me.CommandLinkButton1.Text = "Download the regular version"
        Me.CommandLinkButton1.UseVisualStyleBackColor = True
        '
        'CommandLinkButton4
        '
        Me.CommandLinkButton4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CommandLinkButton4.Location = New System.Drawing.Point(82, 113)
        Me.CommandLinkButton4.Name = "CommandLinkButton4"
        Me.CommandLinkButton4.Note = ""
        Me.CommandLinkButton4.Size = New System.Drawing.Size(277, 42)
        Me.CommandLinkButton4.TabIndex = 2
        Me.CommandLinkButton4.Text = "hd versions"
        Me.CommandLinkButton4.UseVisualStyleBackColor = True
        '
        'CommandLinkButton3
        '
        Me.CommandLinkButton3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CommandLinkButton3.Location = New System.Drawing.Point(82, 161)
        Me.CommandLinkButton3.Name = "CommandLinkButton3"
        Me.CommandLinkButton3.Note = ""
        Me.CommandLinkButton3.Size = New System.Drawing.Size(277, 42)
        Me.CommandLinkButton3.TabIndex = 3
        Me.CommandLinkButton3.Text = "hd versions"
        Me.CommandLinkButton3.UseVisualStyleBackColor = True
        '
        'Form4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(440, 325)
        Me.Controls.Add(Me.cikis)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.regular)
        Me.Controls.Add(Me.CommandLinkButton5)
        Me.Controls.Add(Me.hd3)
        Me.Controls.Add(Me.hd2)
        Me.Controls.Add(Me.hd1)
        Me.Controls.Add(Me.CommandLinkButton2)
        Me.Controls.Add(Me.CommandLinkButton1)
        Me.Controls.Add(Me.CommandLinkButton4)
        Me.Controls.Add(Me.CommandLinkButton3)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form4"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Action required"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CommandLinkButton3 As ELTAZA.CommandLinkButton
    Friend WithEvents CommandLinkButton1 As ELTAZA.CommandLinkButton
    Friend WithEvents CommandLinkButton2 As ELTAZA.CommandLinkButton
    Friend WithEvents CommandLinkButton4 As ELTAZA.CommandLinkButton
    Friend WithEvents hd1 As System.Windows.Forms.Label
    Friend WithEvents hd2 As System.Windows.Forms.Label
    Friend WithEvents hd3 As System.Windows.Forms.Label
    Friend WithEvents CommandLinkButton5 As ELTAZA.CommandLinkButton
    Friend WithEvents regular As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cikis As System.Windows.Forms.Label
End Class
