<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NsGroupBox1 = New RequiredSoftware.NSGroupBox()
        Me.USC = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NsProgressBar1 = New RequiredSoftware.NSProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MyLOC = New System.Windows.Forms.TextBox()
        Me.NsComboBox1 = New RequiredSoftware.NSComboBox()
        Me.NsButton3 = New RequiredSoftware.NSButton()
        Me.NsButton2 = New RequiredSoftware.NSButton()
        Me.NsButton1 = New RequiredSoftware.NSButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.NsGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(133, 275)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(123, 17)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Anwendungspfad"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Label4.Location = New System.Drawing.Point(9, 275)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 17)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Download nach:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Label6.Location = New System.Drawing.Point(18, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(98, 21)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Select User:"
        '
        'NsGroupBox1
        '
        Me.NsGroupBox1.Controls.Add(Me.USC)
        Me.NsGroupBox1.Controls.Add(Me.Label3)
        Me.NsGroupBox1.Controls.Add(Me.Label2)
        Me.NsGroupBox1.Controls.Add(Me.NsProgressBar1)
        Me.NsGroupBox1.Controls.Add(Me.Label1)
        Me.NsGroupBox1.Controls.Add(Me.MyLOC)
        Me.NsGroupBox1.DrawSeperator = False
        Me.NsGroupBox1.Location = New System.Drawing.Point(12, 85)
        Me.NsGroupBox1.Name = "NsGroupBox1"
        Me.NsGroupBox1.Size = New System.Drawing.Size(414, 165)
        Me.NsGroupBox1.SubTitle = ""
        Me.NsGroupBox1.TabIndex = 4
        Me.NsGroupBox1.Text = "NsGroupBox1"
        Me.NsGroupBox1.Title = ""
        '
        'USC
        '
        Me.USC.Location = New System.Drawing.Point(336, 92)
        Me.USC.Multiline = True
        Me.USC.Name = "USC"
        Me.USC.Size = New System.Drawing.Size(49, 24)
        Me.USC.TabIndex = 6
        Me.USC.Text = "dir /b C:\Users >Users.txt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ende"
        Me.USC.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Silver
        Me.Label3.Location = New System.Drawing.Point(21, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 20)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Fortschritt:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Silver
        Me.Label2.Location = New System.Drawing.Point(101, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "0 %"
        '
        'NsProgressBar1
        '
        Me.NsProgressBar1.Location = New System.Drawing.Point(25, 55)
        Me.NsProgressBar1.Maximum = 100
        Me.NsProgressBar1.Minimum = 0
        Me.NsProgressBar1.Name = "NsProgressBar1"
        Me.NsProgressBar1.Size = New System.Drawing.Size(360, 23)
        Me.NsProgressBar1.TabIndex = 3
        Me.NsProgressBar1.Text = "NsProgressBar1"
        Me.NsProgressBar1.Value = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Silver
        Me.Label1.Location = New System.Drawing.Point(20, 92)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "0 MB | 0 MB"
        '
        'MyLOC
        '
        Me.MyLOC.Location = New System.Drawing.Point(24, 126)
        Me.MyLOC.Multiline = True
        Me.MyLOC.Name = "MyLOC"
        Me.MyLOC.Size = New System.Drawing.Size(10, 24)
        Me.MyLOC.TabIndex = 7
        Me.MyLOC.Visible = False
        '
        'NsComboBox1
        '
        Me.NsComboBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.NsComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.NsComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.NsComboBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.NsComboBox1.FormattingEnabled = True
        Me.NsComboBox1.Location = New System.Drawing.Point(122, 32)
        Me.NsComboBox1.Name = "NsComboBox1"
        Me.NsComboBox1.Size = New System.Drawing.Size(169, 24)
        Me.NsComboBox1.TabIndex = 8
        '
        'NsButton3
        '
        Me.NsButton3.Location = New System.Drawing.Point(450, 88)
        Me.NsButton3.Name = "NsButton3"
        Me.NsButton3.Size = New System.Drawing.Size(151, 98)
        Me.NsButton3.TabIndex = 7
        Me.NsButton3.Text = "     Jetzt Installieren"
        Me.NsButton3.Visible = False
        '
        'NsButton2
        '
        Me.NsButton2.Location = New System.Drawing.Point(504, 253)
        Me.NsButton2.Name = "NsButton2"
        Me.NsButton2.Size = New System.Drawing.Size(106, 39)
        Me.NsButton2.TabIndex = 6
        Me.NsButton2.Text = "     Beenden"
        '
        'NsButton1
        '
        Me.NsButton1.Location = New System.Drawing.Point(450, 88)
        Me.NsButton1.Name = "NsButton1"
        Me.NsButton1.Size = New System.Drawing.Size(151, 98)
        Me.NsButton1.TabIndex = 5
        Me.NsButton1.Text = ".Net Framework 4.7.2"
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(622, 301)
        Me.Controls.Add(Me.NsGroupBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NsComboBox1)
        Me.Controls.Add(Me.NsButton3)
        Me.Controls.Add(Me.NsButton2)
        Me.Controls.Add(Me.NsButton1)
        Me.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Required Software Downloader for Windows | .Net Framework 4.7.2"
        Me.NsGroupBox1.ResumeLayout(False)
        Me.NsGroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NsProgressBar1 As RequiredSoftware.NSProgressBar
    Friend WithEvents NsGroupBox1 As RequiredSoftware.NSGroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NsButton1 As RequiredSoftware.NSButton
    Friend WithEvents NsButton2 As RequiredSoftware.NSButton
    Friend WithEvents NsButton3 As RequiredSoftware.NSButton
    Friend WithEvents MyLOC As System.Windows.Forms.TextBox
    Friend WithEvents USC As System.Windows.Forms.TextBox
    Friend WithEvents NsComboBox1 As RequiredSoftware.NSComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
