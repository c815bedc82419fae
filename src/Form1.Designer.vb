Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblFilePath As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbCLen As System.Windows.Forms.TextBox
    Friend WithEvents tbCWid As System.Windows.Forms.TextBox
    Friend WithEvents tbCThic As System.Windows.Forms.TextBox
    Friend WithEvents tbNThic As System.Windows.Forms.TextBox
    Friend WithEvents tbNWid As System.Windows.Forms.TextBox
    Friend WithEvents tbNLen As System.Windows.Forms.TextBox
    Friend WithEvents btnOpenFile As System.Windows.Forms.Button
    Friend WithEvents btnResize As System.Windows.Forms.Button
    Friend WithEvents OpenFileDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tbZcenter As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblFilePath = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.tbZcenter = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbNThic = New System.Windows.Forms.TextBox
        Me.tbNWid = New System.Windows.Forms.TextBox
        Me.tbNLen = New System.Windows.Forms.TextBox
        Me.tbCThic = New System.Windows.Forms.TextBox
        Me.tbCWid = New System.Windows.Forms.TextBox
        Me.tbCLen = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnOpenFile = New System.Windows.Forms.Button
        Me.btnResize = New System.Windows.Forms.Button
        Me.OpenFileDlg = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblFilePath
        '
        Me.lblFilePath.Location = New System.Drawing.Point(64, 8)
        Me.lblFilePath.Name = "lblFilePath"
        Me.lblFilePath.Size = New System.Drawing.Size(144, 40)
        Me.lblFilePath.TabIndex = 0
        Me.lblFilePath.Text = "Enter All Parmeters"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tbZcenter)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.tbNThic)
        Me.GroupBox1.Controls.Add(Me.tbNWid)
        Me.GroupBox1.Controls.Add(Me.tbNLen)
        Me.GroupBox1.Controls.Add(Me.tbCThic)
        Me.GroupBox1.Controls.Add(Me.tbCWid)
        Me.GroupBox1.Controls.Add(Me.tbCLen)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(184, 192)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Board Parameters"
        '
        'tbZcenter
        '
        Me.tbZcenter.Location = New System.Drawing.Point(136, 152)
        Me.tbZcenter.Name = "tbZcenter"
        Me.tbZcenter.Size = New System.Drawing.Size(40, 20)
        Me.tbZcenter.TabIndex = 7
        Me.tbZcenter.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 152)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 23)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Z Center::"
        '
        'tbNThic
        '
        Me.tbNThic.Location = New System.Drawing.Point(136, 120)
        Me.tbNThic.Name = "tbNThic"
        Me.tbNThic.Size = New System.Drawing.Size(40, 20)
        Me.tbNThic.TabIndex = 6
        Me.tbNThic.Text = ""
        '
        'tbNWid
        '
        Me.tbNWid.Location = New System.Drawing.Point(136, 88)
        Me.tbNWid.Name = "tbNWid"
        Me.tbNWid.Size = New System.Drawing.Size(40, 20)
        Me.tbNWid.TabIndex = 5
        Me.tbNWid.Text = ""
        '
        'tbNLen
        '
        Me.tbNLen.Location = New System.Drawing.Point(136, 56)
        Me.tbNLen.Name = "tbNLen"
        Me.tbNLen.Size = New System.Drawing.Size(40, 20)
        Me.tbNLen.TabIndex = 4
        Me.tbNLen.Text = ""
        '
        'tbCThic
        '
        Me.tbCThic.Location = New System.Drawing.Point(72, 120)
        Me.tbCThic.Name = "tbCThic"
        Me.tbCThic.Size = New System.Drawing.Size(40, 20)
        Me.tbCThic.TabIndex = 3
        Me.tbCThic.Text = ""
        '
        'tbCWid
        '
        Me.tbCWid.Location = New System.Drawing.Point(72, 88)
        Me.tbCWid.Name = "tbCWid"
        Me.tbCWid.Size = New System.Drawing.Size(40, 20)
        Me.tbCWid.TabIndex = 2
        Me.tbCWid.Text = ""
        '
        'tbCLen
        '
        Me.tbCLen.Location = New System.Drawing.Point(72, 56)
        Me.tbCLen.Name = "tbCLen"
        Me.tbCLen.Size = New System.Drawing.Size(40, 20)
        Me.tbCLen.TabIndex = 1
        Me.tbCLen.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 23)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Thickness:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 23)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Width:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 23)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Length:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(136, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 24)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "New:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(64, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 24)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Current:"
        '
        'btnOpenFile
        '
        Me.btnOpenFile.Enabled = False
        Me.btnOpenFile.Location = New System.Drawing.Point(0, 8)
        Me.btnOpenFile.Name = "btnOpenFile"
        Me.btnOpenFile.Size = New System.Drawing.Size(56, 23)
        Me.btnOpenFile.TabIndex = 8
        Me.btnOpenFile.Text = "Browse"
        '
        'btnResize
        '
        Me.btnResize.Enabled = False
        Me.btnResize.Location = New System.Drawing.Point(72, 256)
        Me.btnResize.Name = "btnResize"
        Me.btnResize.Size = New System.Drawing.Size(72, 23)
        Me.btnResize.TabIndex = 9
        Me.btnResize.Text = "Resize"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(200, 288)
        Me.Controls.Add(Me.btnResize)
        Me.Controls.Add(Me.btnOpenFile)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblFilePath)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "Surfboard Re-sizer"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
