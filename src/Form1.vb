' Turns a picture into text art, where each pixel's brightness picks the character whose measured
' brightness is the nearest at or above it in a 256-entry table. anatext builds that table from
' the characters typed into textinbox. It uses gettextdark to render and measure each character,
' stretched by the contrast factor minidark from the trackbar. Button2 copies the chosen picture
' to a temporary BMP, shrunk so neither side passes maxlen. Button1 then walks that BMP pixel by
' pixel through the table, writing rows of characters to TextBox1, Result.txt and Notepad.
Imports System.Drawing.Bitmap


Public Class Form1
    ''' <summary>
    ''' Path of the BMP that Button1 converts; after a selection it names tempbmp.bmp or, when the
    ''' picture was scaled, temp.bmp.
    ''' </summary>
    Dim bmppath As String
    Dim showimage As Image
    Dim percent As Int32
    ''' <summary>
    ''' Longest side in pixels allowed for the picture to convert, since each pixel becomes one
    ''' character.
    ''' </summary>
    Dim maxlen As Integer = 500
    ''' <summary>
    ''' Scratch file that gettextdark writes each rendered character to and then deletes.
    ''' </summary>
    Dim temptextpath As String = Application.StartupPath + "\Text.bmp"
    ''' <summary>
    ''' Lookup from luminance to the character printed for it; anatext fills slots 0 to 255.
    ''' </summary>
    Dim texts(256) As String
    ''' <summary>
    ''' Contrast factor used by gettextdark, set from minidarkbox on load and on every scroll.
    ''' </summary>
    Dim minidark As Double = 1.5
    ''' <summary>
    ''' Weighted luminance on a 0-255 scale: white gives 255 and black 0, and pure red gives 76245 /
    ''' 1000 = 76.245, returned as 76.
    ''' </summary>
    Function condark(ByVal R, ByVal G, ByVal B) As Integer ''取得黑化比重
        Return ((R * 299) + (G * 587) + (B * 114)) / 1000
    End Function
    ''' <summary>
    ''' Draws one character in bold 100-pixel type, shifted 17 pixels left, on a white 100 by 100
    ''' bitmap, then averages the luminance of all 10000 pixels. The average is pushed away from
    ''' white by minidark and clamped, so the result can index texts.
    ''' </summary>
    Function gettextdark(ByVal texta As String)

        Dim font As New Font("新細明體", 100, FontStyle.Bold, GraphicsUnit.Pixel)
        Dim atext As Bitmap
        Dim pixeldark As Integer
        Dim cy As Integer
        Dim cx As Integer = 0
        Dim value As Integer
        atext = New Bitmap(100, 100)
        Dim textg As Graphics = Graphics.FromImage(atext)
        textg.Clear(Color.White)
        textg.DrawString(texta, font, Brushes.Black, -17, 0)
        atext.Save(temptextpath, System.Drawing.Imaging.ImageFormat.Bmp)
        For cy = 0 To (atext.Height) - 1
            For cx = 0 To (atext.Width) - 1
                Dim RGB As Color = atext.GetPixel(cx, cy)
                pixeldark = condark(RGB.R, RGB.G, RGB.B)
                ' The sum stays at most 10000 × 255 = 2,550,000, well within Integer.
                value = value + pixeldark
            Next
        Next
        My.Computer.FileSystem.DeleteFile(temptextpath, _
        Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
        Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently, _
        Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
        atext.Dispose()
        textg.Dispose()
        font.Dispose()
        Dim textresult As Integer = Math.Floor(value / 10000)
        ' With minidark 1.5, an average of 230 becomes (230 − 255) × 1.5 + 255 = 217.5, stored as
        ' 218; factors above 1 push darker characters further from blank.
        textresult = (textresult - 255) * minidark + 255
        If textresult < 0 Then textresult = 0
        If textresult > 255 Then textresult = 255
        Return textresult


    End Function

    ''' <summary>
    ''' Each character is measured and stored at its darkness index, and a later character with the
    ''' same index replaces an earlier one. The full-width space is then forced into slot 255, so
    ''' the brightest pixels print blank.
    ''' </summary>
    Sub anatext(ByVal input As String)
        ' Ensures the full-width space is measured along with the typed characters.
        If input.Contains("　") = False Then
            input = input & "　"
        End If
        For i = 0 To 255
            texts(i) = Nothing
        Next
        Dim darkmin As Integer = 255
        Dim useuptext, skipedtext As String
        Dim textkey As Integer
        For i = 0 To input.Length - 1
            Dim tempinput As String = input.Substring(i, 1)
            textkey = gettextdark(tempinput)
            texts(textkey) = tempinput
        Next
        texts(255) = "　"
        skipedtext = "　"
        useuptext = ""
        Dim texttocheck As String = ""
        ' Walks from brightest to darkest, so alltextbox lists the characters in that order.
        For i = 255 To 0 Step -1
            If texts(i) <> Nothing Then
                useuptext = useuptext & texts(i)
                If i < darkmin And i <> 0 Then
                    darkmin = i
                    texttocheck = texttocheck & "[" & texts(i) & "]=" & i & vbCrLf
                End If
            End If
        Next
        alltextbox.Text = "使用中：" & useuptext
        Label1.Text = "分析完成"
        ' Each empty slot takes the nearest filled slot above it: with only 255 = blank and 200 =
        ' "a", slots 254-201 get the blank and 199-0 get "a". Slot 255 is always filled, so no
        ' slot stays empty.
        For i = 255 To 0 Step -1
            If texts(i) <> Nothing Then
                skipedtext = texts(i)
            Else
                texts(i) = skipedtext
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each pixel's luminance indexes texts, and each row ends with a line break; DoEvents lets the
    ''' label and progress bar repaint during the loop.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim showimage As Bitmap
        Dim px, py As Integer
        Dim temp As String
        Dim Rgb As Color
        ' This run's text, kept apart from the field until the run ends, so that each run, even
        ' one started again from DoEvents below, begins from an empty string.
        Dim words As String = ""
        ' Only an ArgumentException raised in this block is caught and reported as no picture
        ' chosen; other exceptions pass on.
        Try
            showimage = New Bitmap(bmppath, True)
            For py = 0 To (showimage.Height) - 1
                For px = 0 To (showimage.Width) - 1
                    Rgb = showimage.GetPixel(px, py)
                    temp = texts(condark(Rgb.R, Rgb.G, Rgb.B))
                    words = words & temp
                Next
                words = words & vbCrLf
                ' Computed before this row is counted, then rounded, so a picture of 200 rows or more
                ' already shows 100 on its last rows, before "OK".
                percent = (py * 100) / showimage.Height
                pb1.Value = percent
                Label1.Text = percent & "%"
                Application.DoEvents()
            Next
            Label1.Text = "OK"
            ' Button3 copies this field to the clipboard.
            Me.words = words
            TextBox1.Text = words
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Result.txt", words, False)
            ' Makes the next Select restart the application.
            hasconvert = True
            MsgBox("文字比例調整請至 記事本 格式->字型->大小改為1或3(推薦)")
            Shell("notepad " & Application.StartupPath & "\Result.txt", vbMaximizedFocus)
        Catch ex As ArgumentException
            MessageBox.Show("請選取圖檔後再做轉換")
        End Try

    End Sub

    Dim hasconvert As Boolean = False

    ''' <summary>
    ''' Re-saves the chosen file as tempbmp.bmp, so whatever Image.FromFile can read becomes a BMP.
    ''' When a side exceeds maxlen, the scaled result goes to temp.bmp. Any exception restarts the
    ''' application.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If hasconvert = True Then
            Application.Restart()
        End If
        Try

            Dim newimagewidth, newimageheight As Integer
            Dim showimage As Image
            Dim isthumbe As Boolean
            MsgBox("若想獲得最好效果請手動將圖片轉為500*500以內的bmp檔")
            OFD1.DefaultExt = "bmp"
            If OFD1.ShowDialog = Windows.Forms.DialogResult.OK Then
                bmppath = OFD1.FileName
                showimage = Image.FromFile(bmppath)
                bmppath = Application.StartupPath & "\tempbmp.bmp"
                showimage.Save(bmppath, Imaging.ImageFormat.Bmp)
                showimage.Dispose()

                Dim mybmp As New Bitmap(bmppath, True)

                Dim aclone = mybmp.Clone
                Dim Finnalbmp As Bitmap
                Dim Bgraph As Graphics
                Dim Bimage As Image


                isthumbe = False
                ' The longer side becomes maxlen and the ratio is kept: with maxlen 500, 1000 ×
                ' 600 gives 500 × 300 and 400 × 800 gives 250 × 500. Where both blocks apply they
                ' compute the same size, and a picture within maxlen is left unscaled.
                If aclone.Width > maxlen And aclone.Width >= aclone.Height Then
                    newimagewidth = maxlen
                    newimageheight = (aclone.Height * maxlen) / aclone.Width
                    isthumbe = True
                ElseIf aclone.Width > maxlen And aclone.Width <= aclone.Height Then
                    newimagewidth = (aclone.Width * maxlen) / aclone.Height
                    newimageheight = maxlen
                    isthumbe = True
                End If

                If aclone.Height > maxlen And aclone.Height >= aclone.Width Then
                    newimagewidth = (aclone.Width * maxlen) / aclone.Height
                    newimageheight = maxlen
                    isthumbe = True
                ElseIf aclone.Height > maxlen And aclone.Height <= aclone.Width Then
                    newimagewidth = maxlen
                    newimageheight = (aclone.Height * maxlen) / aclone.Width
                    isthumbe = True
                End If

                If isthumbe Then
                    Finnalbmp = New Bitmap(newimagewidth, newimageheight)

                    ' The thumbnail is drawn onto a bitmap of exactly the computed size, and that
                    ' bitmap is what gets saved.
                    Bimage = aclone.GetThumbnailImage(Finnalbmp.Size.Width, Finnalbmp.Size.Height, Nothing, IntPtr.Zero)
                    Bgraph = Graphics.FromImage(Finnalbmp)
                    Bgraph.DrawImage(Bimage, 0, 0, Finnalbmp.Size.Width, Finnalbmp.Size.Height)


                    PictureBox1.Image = Finnalbmp.Clone
                    Try
                        My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\temp.jpg", _
        Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
       Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    Catch ex As Exception

                    End Try
                    Finnalbmp.Save(Application.StartupPath & "\temp.bmp", Imaging.ImageFormat.Bmp)
                    ' From here Button1 converts the reduced copy.
                    bmppath = Application.StartupPath & "\temp.bmp"
                End If


                Label1.Text = "選取完畢 請按轉換健"
                ' Both hold the temporary BMP open until disposed, and the next Select saves over it.
                aclone.Dispose()
                mybmp.Dispose()
                aclone = Nothing
                showimage = Nothing
                ' Shows whichever BMP bmppath names, scaled or not.
                PictureBox1.Load(bmppath)
            End If

        Catch ex As Exception
            Application.Restart()
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If words <> "" Then
            My.Computer.Clipboard.SetText(words)
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim inputvalue As String = InputBox("請輸入最大寬度/高度值(預設為)" & maxlen & vbCrLf & "若調太大速度會十分緩慢!", "更改極限", maxlen)
        ' Cancelling returns an empty string, which is not numeric, so maxlen stays unchanged, as it
        ' does for a size below 1, which no picture can be scaled to.
        If IsNumeric(inputvalue) AndAlso CInt(inputvalue) > 0 Then
            ' The text is converted to Integer here, and the new limit applies from the next
            ' selection.
            maxlen = inputvalue
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Dim url As String
        url = "https://designer.example/"

        ' Opens the address with the system's default handler.
        Process.Start(url)

    End Sub
    Dim words As String = ""
    ''' <summary>
    ''' The scroll handler runs first, so minidark matches the trackbar before the table is built;
    ''' it also calls anatext itself.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        minidarkbox_Scroll(Nothing, Nothing)
        anatext(textinbox.Text)
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Label1.Text = "分析中..."
        anatext(textinbox.Text)
    End Sub

    Private Sub textinbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textinbox.TextChanged

    End Sub

    Private Sub minidarkbox_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles minidarkbox.Scroll
        ' The trackbar counts hundredths, so 150 gives a factor of 1.5, and the table is rebuilt
        ' at once with it.
        minidark = minidarkbox.Value / 100
        Label3.Text = "低<-對比度(" & minidark & ")->高"
        Label1.Text = "請按分析套用對比度設定"
        anatext(textinbox.Text)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Opens Form2 without blocking this form.
        Dim usageform As New Form2
        usageform.Show()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub
End Class
