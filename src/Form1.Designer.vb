Partial Class Form1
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
    Friend WithEvents Rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents Rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Text4 As System.Windows.Forms.TextBox
    Friend WithEvents Text3 As System.Windows.Forms.TextBox
    Friend WithEvents Picture As System.Windows.Forms.PictureBox
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents c1 As System.Windows.Forms.ComboBox
    Friend WithEvents c3 As System.Windows.Forms.ComboBox
    Friend WithEvents p As System.Windows.Forms.PictureBox
    Friend WithEvents p1 As System.Windows.Forms.PictureBox
    Friend WithEvents dfile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents folder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.Rb2 = New System.Windows.Forms.RadioButton
        Me.Rb1 = New System.Windows.Forms.RadioButton
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Text4 = New System.Windows.Forms.TextBox
        Me.Text3 = New System.Windows.Forms.TextBox
        Me.Picture = New System.Windows.Forms.PictureBox
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.c1 = New System.Windows.Forms.ComboBox
        Me.c3 = New System.Windows.Forms.ComboBox
        Me.p = New System.Windows.Forms.PictureBox
        Me.p1 = New System.Windows.Forms.PictureBox
        Me.dfile = New System.Windows.Forms.OpenFileDialog
        Me.folder = New System.Windows.Forms.FolderBrowserDialog
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'Rb2
        '
        Me.Rb2.Location = New System.Drawing.Point(208, 16)
        Me.Rb2.Name = "Rb2"
        Me.Rb2.Size = New System.Drawing.Size(144, 16)
        Me.Rb2.TabIndex = 4
        Me.Rb2.Text = "Resize multiple images"
        '
        'Rb1
        '
        Me.Rb1.Checked = True
        Me.Rb1.Location = New System.Drawing.Point(56, 16)
        Me.Rb1.Name = "Rb1"
        Me.Rb1.Size = New System.Drawing.Size(128, 16)
        Me.Rb1.TabIndex = 3
        Me.Rb1.TabStop = True
        Me.Rb1.Text = "Resize single image"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(240, 384)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(112, 23)
        Me.Button4.TabIndex = 31
        Me.Button4.Text = "Home Page"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(248, 360)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(96, 23)
        Me.Button3.TabIndex = 30
        Me.Button3.Text = "Process"
        '
        'Text4
        '
        Me.Text4.BackColor = System.Drawing.Color.White
        Me.Text4.Location = New System.Drawing.Point(56, 360)
        Me.Text4.MaxLength = 4
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(40, 20)
        Me.Text4.TabIndex = 29
        Me.Text4.Text = ""
        '
        'Text3
        '
        Me.Text3.BackColor = System.Drawing.Color.White
        Me.Text3.Location = New System.Drawing.Point(56, 336)
        Me.Text3.MaxLength = 4
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(40, 20)
        Me.Text3.TabIndex = 27
        Me.Text3.Text = ""
        '
        'Picture
        '
        Me.Picture.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Picture.BackColor = System.Drawing.Color.White
        Me.Picture.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture.Location = New System.Drawing.Point(40, 112)
        Me.Picture.Name = "Picture"
        Me.Picture.Size = New System.Drawing.Size(288, 216)
        Me.Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture.TabIndex = 25
        Me.Picture.TabStop = False
        '
        'Text2
        '
        Me.Text2.BackColor = System.Drawing.Color.White
        Me.Text2.Location = New System.Drawing.Point(72, 80)
        Me.Text2.Name = "Text2"
        Me.Text2.ReadOnly = True
        Me.Text2.Size = New System.Drawing.Size(200, 20)
        Me.Text2.TabIndex = 24
        Me.Text2.Text = ""
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(280, 80)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 23)
        Me.Button2.TabIndex = 23
        Me.Button2.Text = "Browse..."
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Destination : "
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(280, 48)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 23)
        Me.Button1.TabIndex = 21
        Me.Button1.Text = "Browse..."
        '
        'Text1
        '
        Me.Text1.BackColor = System.Drawing.Color.White
        Me.Text1.Location = New System.Drawing.Point(72, 48)
        Me.Text1.Name = "Text1"
        Me.Text1.ReadOnly = True
        Me.Text1.Size = New System.Drawing.Size(200, 20)
        Me.Text1.TabIndex = 20
        Me.Text1.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Source : "
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 336)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 24)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Width"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 360)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 24)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Height"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'c1
        '
        Me.c1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c1.Items.AddRange(New Object() {"Pixels", "Percent"})
        Me.c1.Location = New System.Drawing.Point(104, 344)
        Me.c1.Name = "c1"
        Me.c1.Size = New System.Drawing.Size(64, 21)
        Me.c1.TabIndex = 34
        '
        'c3
        '
        Me.c3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c3.Items.AddRange(New Object() {"Jpg", "Bmp", "Gif", "Tiff", "Png", "Emf", "Wmf"})
        Me.c3.Location = New System.Drawing.Point(72, 392)
        Me.c3.Name = "c3"
        Me.c3.Size = New System.Drawing.Size(64, 21)
        Me.c3.TabIndex = 36
        '
        'p
        '
        Me.p.Image = CType(resources.GetObject("p.Image"), System.Drawing.Image)
        Me.p.Location = New System.Drawing.Point(376, 192)
        Me.p.Name = "p"
        Me.p.Size = New System.Drawing.Size(152, 120)
        Me.p.TabIndex = 37
        Me.p.TabStop = False
        Me.p.Visible = False
        '
        'p1
        '
        Me.p1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.p1.BackColor = System.Drawing.Color.White
        Me.p1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.p1.Location = New System.Drawing.Point(384, 160)
        Me.p1.Name = "p1"
        Me.p1.Size = New System.Drawing.Size(64, 96)
        Me.p1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.p1.TabIndex = 38
        Me.p1.TabStop = False
        '
        'dfile
        '
        Me.dfile.Filter = "Jpeg Files|*.jpg;*.jpe;*.jpeg|Bmp Files|*.bmp|Gif Files|*.gif|Png Files|*.png|Ti" & _
        "ff files|*.tif;*.tiff|Emf Files|*.emf|Wmf Files|*.wmf|All Image Files|*.jpg;*.jpe" & _
        "g;*.jpe;*.bmp;*.gif;*.png;*.tif;*.tiff;*.emf;*.wmf"
        '
        'folder
        '
        Me.folder.Description = "Please select the folder"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(88, 416)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(192, 16)
        Me.LinkLabel1.TabIndex = 39
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Get new and updated softwares here"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(370, 440)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.p1)
        Me.Controls.Add(Me.p)
        Me.Controls.Add(Me.c3)
        Me.Controls.Add(Me.c1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Text4)
        Me.Controls.Add(Me.Text3)
        Me.Controls.Add(Me.Picture)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Rb2)
        Me.Controls.Add(Me.Rb1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "ImRe 2.1 - Telberia's Cool Softwares"
        Me.ResumeLayout(False)

    End Sub

End Class
