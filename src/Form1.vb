Imports System.IO
Imports System.IO.Path
Imports System.Drawing.Imaging
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Dim format As Imaging.ImageFormat
    Dim img As Drawing.Bitmap
    Dim ok As Int32

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both lists are DropDownList, so setting Text selects the matching item. rsz compares
        ' against these same strings.
        c1.Text = "Pixels"
        c3.Text = "Jpg"
    End Sub

    Private Sub Rb1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rb1.CheckedChanged
        Text1.Text = ""
        Text2.Text = ""
        ' p1 has no image assigned, so this clears the preview, while Rb2 shows p's stored
        ' picture.
        Picture.Image = p1.Image
    End Sub

    Private Sub Rb2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rb2.CheckedChanged
        Text1.Text = ""
        Text2.Text = ""
        Picture.Image = p.Image
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Rb1.Checked = True Then
            'GET SINGLE IMAGE
            dfile.ShowDialog()
            Text1.Text = dfile.FileName
            If (Text1.Text <> "") Then
                ' The picture this replaces is released, so its file is no longer held open.
                Dim old As Image = Picture.Image
                Picture.Image = Image.FromFile(Text1.Text)
                If old IsNot p1.Image Then old.Dispose()
            End If
        Else 'GET FOLDER FOR MULTIPLE IMAGES
            folder.ShowDialog()
            Text1.Text = folder.SelectedPath
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'GET DESTINATION FOLDER
        folder.ShowDialog()
        Text2.Text = folder.SelectedPath
    End Sub
    Private Sub Text3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text3.KeyPress
        ' Only digits and control keys such as Backspace get through. MaxLength of 4 caps typed
        ' values at 9999.
        If Not (Char.IsControl(e.KeyChar)) Then
            If Not (Char.IsDigit(e.KeyChar)) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub Text4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text4.KeyPress
        If Not (Char.IsControl(e.KeyChar)) Then
            If Not (Char.IsDigit(e.KeyChar)) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'OPEN MY HOME PAGE 
        Shell("explorer.exe http://www.bralatro.com")
    End Sub

    Sub rsz(ByVal pic As String)
        'RESIZE FUNCTION
        Dim n, filename As String
        filename = GetFileName(pic)
        ' This keeps the name up to its last dot. Folder mode only collects files matched by
        ' extension patterns, so their names always have a dot.
        n = filename.Substring(0, filename.LastIndexOf("."))
        Dim h, w As Int32
        ' The suffix is added only when a file with the target name already exists in the
        ' destination. The saves below write the lower-case first three letters as extension.
        If File.Exists(Combine(Text2.Text, n & "." & c3.Text.Substring(0, 3).ToLower())) = True Then
            n = n & "_renamed"
        End If
        If (c1.Text = "Pixels") Then
            w = Val(Text3.Text)
            h = Val(Text4.Text)
        Else
            ' Percent mode scales the loaded picture's own size, so 800 x 600 at 50 and 25 gives
            ' 400 x 150.
            w = (Picture.Image.Width * Val(Text3.Text)) / 100
            h = (Picture.Image.Height * Val(Text4.Text)) / 100
        End If

        ' The resize works on whatever Picture shows, so callers must load the source into it
        ' first.
        img = Picture.Image
        img = New Bitmap(img, w, h)
        ' These strings must match the c3 items exactly. Any other text saves nothing and leaves
        ' ok at 0.
        If c3.Text = "Jpg" Then
            img.Save(Combine(Text2.Text, n + ".jpg"), Imaging.ImageFormat.Jpeg)
            ' ok is set only after a save returns, so the caller shows success only when a file
            ' was written.
            ok = 1
        End If
        If c3.Text = "Bmp" Then
            img.Save(Combine(Text2.Text, n + ".bmp"), Imaging.ImageFormat.Bmp)
            ok = 1
        End If
        If c3.Text = "Gif" Then
            img.Save(Combine(Text2.Text, n + ".gif"), Imaging.ImageFormat.Gif)
            ok = 1
        End If
        If c3.Text = "Tiff" Then
            img.Save(Combine(Text2.Text, n + ".tif"), Imaging.ImageFormat.Tiff)
            ok = 1
        End If
        If c3.Text = "Png" Then
            img.Save(Combine(Text2.Text, n + ".png"), Imaging.ImageFormat.Png)
            ok = 1
        End If
        If c3.Text = "Emf" Then
            img.Save(Combine(Text2.Text, n + ".emf"), Imaging.ImageFormat.Emf)
            ok = 1
        End If
        If c3.Text = "Wmf" Then
            img.Save(Combine(Text2.Text, n + ".wmf"), Imaging.ImageFormat.Wmf)
            ok = 1
        End If
        img.Dispose()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ok = 0
        Rb1.Enabled = False
        Rb2.Enabled = False
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        Try
            If Text1.Text = "" Then
                MsgBox("Please select a source...", , "ImRe 2.1")
            ElseIf Text2.Text = "" Then
                MsgBox("Please select a destination...", , "ImRe 2.1")
            ElseIf Val(Text3.Text) < 1 Then
                MsgBox("Please select a valid width...", , "ImRe 2.1")
            ElseIf Val(Text4.Text) < 1 Then
                MsgBox("Please select a valid height...", , "ImRe 2.1")
            Else
                'SINGLE OR MULTIPLE IMAGE?
                If Rb1.Checked = True Then 'SINGLE
                    rsz(Text1.Text)
                    If ok = 1 Then
                        MsgBox("Image Resized", , "ImRe 2.1")
                    End If
                Else 'MULTIPLE
                    Dim s As String
                    Dim sc As New Collections.Specialized.StringCollection
                    'GET FILES OF ALL TYPES
                    sc.AddRange(System.IO.Directory.GetFiles(Text1.Text, "*.emf"))
                    sc.AddRange(System.IO.Directory.GetFiles(Text1.Text, "*.wmf"))
                    sc.AddRange(System.IO.Directory.GetFiles(Text1.Text, "*.jpg"))
                    sc.AddRange(System.IO.Directory.GetFiles(Text1.Text, "*.bmp"))
                    sc.AddRange(System.IO.Directory.GetFiles(Text1.Text, "*.gif"))
                    sc.AddRange(System.IO.Directory.GetFiles(Text1.Text, "*.tif"))
                    sc.AddRange(System.IO.Directory.GetFiles(Text1.Text, "*.png"))
                    sc.AddRange(System.IO.Directory.GetFiles(Text1.Text, "*.jpe"))
                    sc.AddRange(System.IO.Directory.GetFiles(Text1.Text, "*.jpeg"))
                    sc.AddRange(System.IO.Directory.GetFiles(Text1.Text, "*.tiff"))
                    'RESIZE EACH PICTURE
                    ' Distinct keeps a file that two patterns match from being resized twice: on
                    ' Windows, *.jpe and *.tif also match .jpeg and .tiff.
                    For Each s In sc.Cast(Of String)().Distinct()
                        ' Lets the preview repaint between files. The buttons and options are disabled
                        ' during the run, so the user cannot start a second run meanwhile.
                        Application.DoEvents()
                        ' This load must come before rsz, which reads the image back from Picture.
                        ' The picture it replaces is released, unless it is p's stored one.
                        Dim old As Image = Picture.Image
                        Picture.Image = Image.FromFile(s)
                        If old IsNot p.Image Then old.Dispose()
                        rsz(s)
                    Next
                    ' ok stays 0 when the folder had no matching files.
                    If ok = 1 Then
                        MsgBox("Images Resized", , "ImRe 2.1")
                    Else
                        MsgBox("No images to resize", , "ImRe 2.1")
                    End If
                End If
            End If
        Finally
            ' This runs after every branch, including the validation messages and a file that
            ' fails to load or save, so the form is never left locked.
            Rb1.Enabled = True
            Rb2.Enabled = True
            Button1.Enabled = True
            Button2.Enabled = True
            Button3.Enabled = True
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        'OPEN DOWNLOAD 
        Shell("explorer.exe http://www.bralatro.com/redirect.html")
    End Sub
End Class
