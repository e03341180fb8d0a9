<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class LZNV_DemoApp_VB_NET_ClientForm_x64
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
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SourceFile_textBox = New System.Windows.Forms.TextBox()
        Me.TargetFile_textBox = New System.Windows.Forms.TextBox()
        Me.BrowseBtn_Source = New System.Windows.Forms.Button()
        Me.BrowseBtn_Target = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button_LZNVEncode = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtBoxLZNVEncode_Status = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Button_LZNVDecode = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BrowseBtn_Compressed = New System.Windows.Forms.Button()
        Me.Original_textBox = New System.Windows.Forms.TextBox()
        Me.Compressed_textBox = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'SourceFile_textBox
        '
        Me.SourceFile_textBox.Location = New System.Drawing.Point(19, 51)
        Me.SourceFile_textBox.Name = "SourceFile_textBox"
        Me.SourceFile_textBox.Size = New System.Drawing.Size(432, 20)
        Me.SourceFile_textBox.TabIndex = 0
        '
        'TargetFile_textBox
        '
        Me.TargetFile_textBox.Location = New System.Drawing.Point(19, 109)
        Me.TargetFile_textBox.Name = "TargetFile_textBox"
        Me.TargetFile_textBox.Size = New System.Drawing.Size(432, 20)
        Me.TargetFile_textBox.TabIndex = 2
        '
        'BrowseBtn_Source
        '
        Me.BrowseBtn_Source.Location = New System.Drawing.Point(459, 48)
        Me.BrowseBtn_Source.Name = "BrowseBtn_Source"
        Me.BrowseBtn_Source.Size = New System.Drawing.Size(75, 23)
        Me.BrowseBtn_Source.TabIndex = 1
        Me.BrowseBtn_Source.Text = "Browse"
        Me.BrowseBtn_Source.UseVisualStyleBackColor = True
        '
        'BrowseBtn_Target
        '
        Me.BrowseBtn_Target.Location = New System.Drawing.Point(459, 106)
        Me.BrowseBtn_Target.Name = "BrowseBtn_Target"
        Me.BrowseBtn_Target.Size = New System.Drawing.Size(75, 23)
        Me.BrowseBtn_Target.TabIndex = 3
        Me.BrowseBtn_Target.Text = "Browse"
        Me.BrowseBtn_Target.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Source filename"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Compressed filename"
        '
        'Button_LZNVEncode
        '
        Me.Button_LZNVEncode.Location = New System.Drawing.Point(19, 150)
        Me.Button_LZNVEncode.Name = "Button_LZNVEncode"
        Me.Button_LZNVEncode.Size = New System.Drawing.Size(115, 22)
        Me.Button_LZNVEncode.TabIndex = 5
        Me.Button_LZNVEncode.Text = "LZNV Encode"
        Me.Button_LZNVEncode.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button_LZNVEncode)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.BrowseBtn_Source)
        Me.GroupBox1.Controls.Add(Me.BrowseBtn_Target)
        Me.GroupBox1.Controls.Add(Me.TargetFile_textBox)
        Me.GroupBox1.Controls.Add(Me.SourceFile_textBox)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(554, 186)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "LZNV Encode"
        '
        'txtBoxLZNVEncode_Status
        '
        Me.txtBoxLZNVEncode_Status.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBoxLZNVEncode_Status.Enabled = False
        Me.txtBoxLZNVEncode_Status.Location = New System.Drawing.Point(32, 401)
        Me.txtBoxLZNVEncode_Status.Multiline = True
        Me.txtBoxLZNVEncode_Status.Name = "txtBoxLZNVEncode_Status"
        Me.txtBoxLZNVEncode_Status.Size = New System.Drawing.Size(515, 40)
        Me.txtBoxLZNVEncode_Status.TabIndex = 12
        Me.txtBoxLZNVEncode_Status.WordWrap = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(107, 458)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(378, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "LZNV SDK VB .NET Demo Client App (C) SYNORIO CORPORATION 2019-2029"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(197, 488)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Visit us at:"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AccessibleDescription = "Visit us at our website"
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkArea = New System.Windows.Forms.LinkArea(0, 30)
        Me.LinkLabel1.Location = New System.Drawing.Point(258, 488)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(121, 17)
        Me.LinkLabel1.TabIndex = 1
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "https://www.synorio.com"
        Me.LinkLabel1.UseCompatibleTextRendering = True
        '
        'Button_LZNVDecode
        '
        Me.Button_LZNVDecode.Location = New System.Drawing.Point(19, 135)
        Me.Button_LZNVDecode.Name = "Button_LZNVDecode"
        Me.Button_LZNVDecode.Size = New System.Drawing.Size(115, 22)
        Me.Button_LZNVDecode.TabIndex = 18
        Me.Button_LZNVDecode.Text = "LZNV Decode"
        Me.Button_LZNVDecode.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(162, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Decompressed filename (original)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Compressed filename"
        '
        'BrowseBtn_Compressed
        '
        Me.BrowseBtn_Compressed.Location = New System.Drawing.Point(459, 45)
        Me.BrowseBtn_Compressed.Name = "BrowseBtn_Compressed"
        Me.BrowseBtn_Compressed.Size = New System.Drawing.Size(75, 23)
        Me.BrowseBtn_Compressed.TabIndex = 14
        Me.BrowseBtn_Compressed.Text = "Browse"
        Me.BrowseBtn_Compressed.UseVisualStyleBackColor = True
        '
        'Original_textBox
        '
        Me.Original_textBox.Location = New System.Drawing.Point(19, 100)
        Me.Original_textBox.Name = "Original_textBox"
        Me.Original_textBox.Size = New System.Drawing.Size(432, 20)
        Me.Original_textBox.TabIndex = 16
        '
        'Compressed_textBox
        '
        Me.Compressed_textBox.Location = New System.Drawing.Point(19, 46)
        Me.Compressed_textBox.Name = "Compressed_textBox"
        Me.Compressed_textBox.Size = New System.Drawing.Size(432, 20)
        Me.Compressed_textBox.TabIndex = 13
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Compressed_textBox)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Button_LZNVDecode)
        Me.GroupBox2.Controls.Add(Me.BrowseBtn_Compressed)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Original_textBox)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 215)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(554, 172)
        Me.GroupBox2.TabIndex = 19
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "LZNV Decode"
        '
        'LZNV_DemoApp_VB_NET_ClientForm_x64
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(579, 517)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtBoxLZNVEncode_Status)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "LZNV_DemoApp_VB_NET_ClientForm_x64"
        Me.Text = "LZNV SDK VB .NET Demo Client Application"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents SourceFile_textBox As TextBox
    Friend WithEvents TargetFile_textBox As TextBox
    Friend WithEvents BrowseBtn_Source As Button
    Friend WithEvents BrowseBtn_Target As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Button_LZNVEncode As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents txtBoxLZNVEncode_Status As TextBox
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents Button_LZNVDecode As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents BrowseBtn_Compressed As Button
    Friend WithEvents Original_textBox As TextBox
    Friend WithEvents Compressed_textBox As TextBox
    Friend WithEvents GroupBox2 As GroupBox
End Class
