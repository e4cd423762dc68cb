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
        Me.btn_Load = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_loadpath = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rtb_script = New System.Windows.Forms.RichTextBox()
        Me.btn_loadscript = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Btn_copy = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_command = New System.Windows.Forms.Button()
        Me.txt_run = New System.Windows.Forms.TextBox()
        Me.cbo_file = New System.Windows.Forms.ComboBox()
        Me.btn_filetotxt = New System.Windows.Forms.Button()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.ckb_ext = New System.Windows.Forms.CheckBox()
        Me.btn_load2 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.btn_loadallscript = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btn_Load
        '
        Me.btn_Load.Location = New System.Drawing.Point(588, 44)
        Me.btn_Load.Name = "btn_Load"
        Me.btn_Load.Size = New System.Drawing.Size(112, 35)
        Me.btn_Load.TabIndex = 0
        Me.btn_Load.Text = "Load"
        Me.btn_Load.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(61, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Path"
        '
        'txt_loadpath
        '
        Me.txt_loadpath.Location = New System.Drawing.Point(64, 52)
        Me.txt_loadpath.Name = "txt_loadpath"
        Me.txt_loadpath.Size = New System.Drawing.Size(344, 20)
        Me.txt_loadpath.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(61, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "File"
        '
        'rtb_script
        '
        Me.rtb_script.Location = New System.Drawing.Point(64, 468)
        Me.rtb_script.Name = "rtb_script"
        Me.rtb_script.Size = New System.Drawing.Size(808, 84)
        Me.rtb_script.TabIndex = 8
        Me.rtb_script.Text = ""
        '
        'btn_loadscript
        '
        Me.btn_loadscript.Location = New System.Drawing.Point(64, 418)
        Me.btn_loadscript.Name = "btn_loadscript"
        Me.btn_loadscript.Size = New System.Drawing.Size(112, 35)
        Me.btn_loadscript.TabIndex = 9
        Me.btn_loadscript.Text = "Load Script"
        Me.btn_loadscript.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(64, 104)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(808, 277)
        Me.ListBox1.TabIndex = 13
        '
        'Btn_copy
        '
        Me.Btn_copy.Location = New System.Drawing.Point(321, 418)
        Me.Btn_copy.Name = "Btn_copy"
        Me.Btn_copy.Size = New System.Drawing.Size(112, 35)
        Me.Btn_copy.TabIndex = 14
        Me.Btn_copy.Text = "Select All"
        Me.Btn_copy.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(140, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Max 5 Mts"
        '
        'btn_command
        '
        Me.btn_command.Location = New System.Drawing.Point(481, 418)
        Me.btn_command.Name = "btn_command"
        Me.btn_command.Size = New System.Drawing.Size(112, 35)
        Me.btn_command.TabIndex = 17
        Me.btn_command.Text = "Run as Command"
        Me.btn_command.UseVisualStyleBackColor = True
        '
        'txt_run
        '
        Me.txt_run.Location = New System.Drawing.Point(946, 402)
        Me.txt_run.Name = "txt_run"
        Me.txt_run.Size = New System.Drawing.Size(204, 20)
        Me.txt_run.TabIndex = 18
        '
        'cbo_file
        '
        Me.cbo_file.FormattingEnabled = True
        Me.cbo_file.Items.AddRange(New Object() {"*.*", "*.mts*", "*.mts1", "*.mts2", "*.mts3", "*.mts4", "*.mts5"})
        Me.cbo_file.Location = New System.Drawing.Point(751, 55)
        Me.cbo_file.Name = "cbo_file"
        Me.cbo_file.Size = New System.Drawing.Size(121, 21)
        Me.cbo_file.TabIndex = 20
        '
        'btn_filetotxt
        '
        Me.btn_filetotxt.Location = New System.Drawing.Point(642, 418)
        Me.btn_filetotxt.Name = "btn_filetotxt"
        Me.btn_filetotxt.Size = New System.Drawing.Size(112, 35)
        Me.btn_filetotxt.TabIndex = 21
        Me.btn_filetotxt.Text = "Load file name to txt"
        Me.btn_filetotxt.UseVisualStyleBackColor = True
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.Location = New System.Drawing.Point(946, 117)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(204, 264)
        Me.ListBox3.TabIndex = 22
        '
        'ckb_ext
        '
        Me.ckb_ext.AutoSize = True
        Me.ckb_ext.Location = New System.Drawing.Point(776, 428)
        Me.ckb_ext.Name = "ckb_ext"
        Me.ckb_ext.Size = New System.Drawing.Size(90, 17)
        Me.ckb_ext.TabIndex = 23
        Me.ckb_ext.Text = "Filename only"
        Me.ckb_ext.UseVisualStyleBackColor = True
        '
        'btn_load2
        '
        Me.btn_load2.Location = New System.Drawing.Point(457, 41)
        Me.btn_load2.Name = "btn_load2"
        Me.btn_load2.Size = New System.Drawing.Size(112, 35)
        Me.btn_load2.TabIndex = 24
        Me.btn_load2.Text = "Load2"
        Me.btn_load2.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(946, 477)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(204, 20)
        Me.TextBox1.TabIndex = 25
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(1168, 117)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(93, 251)
        Me.ListBox2.TabIndex = 26
        '
        'btn_loadallscript
        '
        Me.btn_loadallscript.Location = New System.Drawing.Point(193, 418)
        Me.btn_loadallscript.Name = "btn_loadallscript"
        Me.btn_loadallscript.Size = New System.Drawing.Size(112, 35)
        Me.btn_loadallscript.TabIndex = 27
        Me.btn_loadallscript.Text = "Load All Script"
        Me.btn_loadallscript.UseVisualStyleBackColor = True
        '
        'frm_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1330, 606)
        Me.Controls.Add(Me.btn_loadallscript)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btn_load2)
        Me.Controls.Add(Me.ckb_ext)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.btn_filetotxt)
        Me.Controls.Add(Me.cbo_file)
        Me.Controls.Add(Me.txt_run)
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
        Me.Text = "CombineMTS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btn_Load As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents txt_loadpath As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents rtb_script As RichTextBox
    Friend WithEvents btn_loadscript As Button
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents Btn_copy As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents btn_command As Button
    Friend WithEvents txt_run As TextBox
    Friend WithEvents cbo_file As ComboBox
    Friend WithEvents btn_filetotxt As Button
    Friend WithEvents ListBox3 As ListBox
    Friend WithEvents ckb_ext As CheckBox
    Friend WithEvents btn_load2 As Button
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents ListBox2 As ListBox
    Friend WithEvents btn_loadallscript As Button
End Class
