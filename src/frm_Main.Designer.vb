<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Main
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
		Me.cbo_file = New System.Windows.Forms.ComboBox()
		Me.btn_command = New System.Windows.Forms.Button()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Btn_copy = New System.Windows.Forms.Button()
		Me.ListBox1 = New System.Windows.Forms.ListBox()
		Me.btn_loadscript = New System.Windows.Forms.Button()
		Me.rtb_script = New System.Windows.Forms.RichTextBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.txt_loadpath = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.btn_Load = New System.Windows.Forms.Button()
		Me.ListBox3 = New System.Windows.Forms.ListBox()
		Me.txt_run = New System.Windows.Forms.TextBox()
		Me.txt_handbrake = New System.Windows.Forms.TextBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.btn_loadallscript = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		'
		'cbo_file
		'
		Me.cbo_file.FormattingEnabled = True
		Me.cbo_file.Items.AddRange(New Object() {"*.*", "*.mts", "*.mpg"})
		Me.cbo_file.Location = New System.Drawing.Point(712, 136)
		Me.cbo_file.Name = "cbo_file"
		Me.cbo_file.Size = New System.Drawing.Size(121, 21)
		Me.cbo_file.TabIndex = 34
		'
		'btn_command
		'
		Me.btn_command.Location = New System.Drawing.Point(450, 499)
		Me.btn_command.Name = "btn_command"
		Me.btn_command.Size = New System.Drawing.Size(112, 35)
		Me.btn_command.TabIndex = 33
		Me.btn_command.Text = "Run as Command"
		Me.btn_command.UseVisualStyleBackColor = True
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(101, 169)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(100, 13)
		Me.Label3.TabIndex = 32
		Me.Label3.Text = "Can select mult files"
		'
		'Btn_copy
		'
		Me.Btn_copy.Location = New System.Drawing.Point(316, 499)
		Me.Btn_copy.Name = "Btn_copy"
		Me.Btn_copy.Size = New System.Drawing.Size(112, 35)
		Me.Btn_copy.TabIndex = 31
		Me.Btn_copy.Text = "Select All"
		Me.Btn_copy.UseVisualStyleBackColor = True
		'
		'ListBox1
		'
		Me.ListBox1.FormattingEnabled = True
		Me.ListBox1.Location = New System.Drawing.Point(25, 185)
		Me.ListBox1.Name = "ListBox1"
		Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
		Me.ListBox1.Size = New System.Drawing.Size(808, 277)
		Me.ListBox1.TabIndex = 30
		'
		'btn_loadscript
		'
		Me.btn_loadscript.Location = New System.Drawing.Point(25, 499)
		Me.btn_loadscript.Name = "btn_loadscript"
		Me.btn_loadscript.Size = New System.Drawing.Size(112, 35)
		Me.btn_loadscript.TabIndex = 29
		Me.btn_loadscript.Text = "Load Script"
		Me.btn_loadscript.UseVisualStyleBackColor = True
		'
		'rtb_script
		'
		Me.rtb_script.Location = New System.Drawing.Point(25, 549)
		Me.rtb_script.Name = "rtb_script"
		Me.rtb_script.Size = New System.Drawing.Size(808, 84)
		Me.rtb_script.TabIndex = 28
		Me.rtb_script.Text = ""
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(22, 169)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(23, 13)
		Me.Label2.TabIndex = 27
		Me.Label2.Text = "File"
		'
		'txt_loadpath
		'
		Me.txt_loadpath.Location = New System.Drawing.Point(25, 133)
		Me.txt_loadpath.Name = "txt_loadpath"
		Me.txt_loadpath.Size = New System.Drawing.Size(344, 20)
		Me.txt_loadpath.TabIndex = 26
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(22, 102)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(29, 13)
		Me.Label1.TabIndex = 25
		Me.Label1.Text = "Path"
		'
		'btn_Load
		'
		Me.btn_Load.Location = New System.Drawing.Point(549, 125)
		Me.btn_Load.Name = "btn_Load"
		Me.btn_Load.Size = New System.Drawing.Size(112, 35)
		Me.btn_Load.TabIndex = 24
		Me.btn_Load.Text = "Load"
		Me.btn_Load.UseVisualStyleBackColor = True
		'
		'ListBox3
		'
		Me.ListBox3.FormattingEnabled = True
		Me.ListBox3.Location = New System.Drawing.Point(864, 136)
		Me.ListBox3.Name = "ListBox3"
		Me.ListBox3.Size = New System.Drawing.Size(204, 264)
		Me.ListBox3.TabIndex = 38
		'
		'txt_run
		'
		Me.txt_run.Location = New System.Drawing.Point(864, 421)
		Me.txt_run.Name = "txt_run"
		Me.txt_run.Size = New System.Drawing.Size(204, 20)
		Me.txt_run.TabIndex = 37
		'
		'txt_handbrake
		'
		Me.txt_handbrake.Location = New System.Drawing.Point(25, 64)
		Me.txt_handbrake.Name = "txt_handbrake"
		Me.txt_handbrake.Size = New System.Drawing.Size(344, 20)
		Me.txt_handbrake.TabIndex = 40
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(22, 33)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(102, 13)
		Me.Label4.TabIndex = 39
		Me.Label4.Text = "HandBrakeCLI Path"
		'
		'btn_loadallscript
		'
		Me.btn_loadallscript.Location = New System.Drawing.Point(174, 499)
		Me.btn_loadallscript.Name = "btn_loadallscript"
		Me.btn_loadallscript.Size = New System.Drawing.Size(112, 35)
		Me.btn_loadallscript.TabIndex = 41
		Me.btn_loadallscript.Text = "Load All Script"
		Me.btn_loadallscript.UseVisualStyleBackColor = True
		'
		'frm_Main
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(860, 697)
		Me.Controls.Add(Me.btn_loadallscript)
		Me.Controls.Add(Me.txt_handbrake)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.ListBox3)
		Me.Controls.Add(Me.txt_run)
		Me.Controls.Add(Me.cbo_file)
		Me.Controls.Add(Me.btn_command)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Btn_copy)
		Me.Controls.Add(Me.ListBox1)
		Me.Controls.Add(Me.btn_loadscript)
		Me.Controls.Add(Me.rtb_script)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.txt_loadpath)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.btn_Load)
		Me.Name = "frm_Main"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "MTS to Mp4 Gen script"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

	Friend WithEvents cbo_file As ComboBox
	Friend WithEvents btn_command As Button
	Friend WithEvents Label3 As Label
	Friend WithEvents Btn_copy As Button
	Friend WithEvents ListBox1 As ListBox
	Friend WithEvents btn_loadscript As Button
	Friend WithEvents rtb_script As RichTextBox
	Friend WithEvents Label2 As Label
	Friend WithEvents txt_loadpath As TextBox
	Friend WithEvents Label1 As Label
	Friend WithEvents btn_Load As Button
	Friend WithEvents ListBox3 As ListBox
	Friend WithEvents txt_run As TextBox
	Friend WithEvents txt_handbrake As TextBox
	Friend WithEvents Label4 As Label
	Friend WithEvents btn_loadallscript As Button
End Class
