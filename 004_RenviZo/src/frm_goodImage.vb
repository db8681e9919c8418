' Shows the photos kept in a per-good folder under the shared goods photo path. Callers can open
' the form through _show, which gathers the folder's image files into imagesArray and opens a
' modal viewer. They can also call the shared getGoodImage for a 300x300 thumbnail of the first
' image. While the viewer is open, the left and right buttons move currentImageNum through
' imagesArray, wrapping at both ends. Errors go to the error form or the logger instead of being
' thrown.
Namespace RenviZo
Public Class frm_goodImage
    Private imagesArray() As String
    Private currentImageNum As Integer
    Private Sub frm_goodImage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        locate.translateForm(Me, Nothing)
        formsDesign.setButtonStyle(Nothing, Nothing, New Button() {cmd_imageLeft, cmd_imageRigth}, Nothing)
    End Sub

    ''' <summary>
    ''' The folder name is the good's id. The dialog opens only after the array is filled, so the
    ''' navigation handlers always see at least one path.
    ''' </summary>
    Sub _show(goodId As Integer)
        Try
            Dim goodPath As String = CyvaZa.main.goodsPhotosPath & "\" & goodId & "\"
            If Not Funcs.fileSystem.exitsOrCreateDirectory(goodPath) Then
                MessageBox.Show("Не удалось найти папку с изображениями товаров", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Resetting here clears paths left from an earlier call on the same form instance.
            ReDim imagesArray(0)
            currentImageNum = 0
            Dim arraySize As Integer = -1
            ' Matching is by filename ending and ignores case, so "A.JPG" is included.
            Dim imageFiles = IO.Directory.GetFiles(goodPath, "*.*", IO.SearchOption.TopDirectoryOnly).Where(Function(file) file.ToLower().EndsWith("jpg") Or file.ToLower.EndsWith("png") Or file.ToLower.EndsWith("bmp") Or file.ToLower.EndsWith("jpeg")).ToList
            For Each item In imageFiles
                arraySize += 1
                ReDim Preserve imagesArray(arraySize)
                imagesArray(arraySize) = item
            Next

            If imageFiles.Count > 0 Then
                goodPicture.ImageLocation = imagesArray(0)
                ' The label is one-based, so the first of three images shows "1/3".
                lbl_imgNumber.Text = (currentImageNum + 1) & "/" & imagesArray.Length
                ShowDialog()
            Else
                MessageBox.Show("Для выбранного товара нет изображений.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки формы с изображением товара", ex, True)
        End Try
    End Sub

    Private Sub cmd_imageRigth_Click(sender As Object, e As EventArgs) Handles cmd_imageRigth.Click
        Try
            ' Moving right past the last index wraps to 0. With 3 images at index 2, the next
            ' image is index 0 and the label reads "1/3".
            If imagesArray.Length - 1 > currentImageNum Then
                currentImageNum += 1
            Else
                currentImageNum = 0
            End If
            goodPicture.ImageLocation = imagesArray(currentImageNum)
            lbl_imgNumber.Text = currentImageNum + 1 & "/" & imagesArray.Length
        Catch ex As Exception
            frm_errorMsg.error("Ошибка выбора следующего изображения", ex, True)
        End Try
    End Sub

    Private Sub cmd_imageLeft_Click(sender As Object, e As EventArgs) Handles cmd_imageLeft.Click
        Try
            ' Moving left from the first image wraps to the last index, so with 3 images it goes
            ' to index 2.
            If currentImageNum = 0 Then
                currentImageNum = imagesArray.Length - 1
            Else
                currentImageNum -= 1
            End If
            goodPicture.ImageLocation = imagesArray(currentImageNum)
            lbl_imgNumber.Text = currentImageNum + 1 & "/" & imagesArray.Length
        Catch ex As Exception
            frm_errorMsg.error("Ошибка выбора предыдущего изображения", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first matching file in directory order, stretched to 300x300 without keeping its
    ''' aspect ratio. A 1x1 bitmap is returned when the folder is missing, holds no image or loading
    ''' fails.
    ''' </summary>
    Shared Function getGoodImage(goodId As Integer) As Image
        Try
            Dim basePath = CyvaZa.main.goodsPhotosPath
            Dim goodFolderPath = basePath & "\" & goodId & "\"
            If IO.Directory.Exists(goodFolderPath) Then
                For Each fileName In IO.Directory.GetFiles(basePath & "\" & goodId & "\", "*.*", IO.SearchOption.TopDirectoryOnly).Where(Function(fileName1) fileName1.ToLower.EndsWith(".jpg") Or fileName1.ToLower.EndsWith(".jpeg") Or fileName1.ToLower.EndsWith(".png") Or fileName1.ToLower.EndsWith(".bmp"))
                    ' The bytes are read into memory and the reader is disposed, so the image
                    ' decodes from a MemoryStream and not from an open file.
                    Dim Reader As New System.IO.BinaryReader(System.IO.File.OpenRead(fileName))
                    Dim myData() As Byte = Reader.ReadBytes(CInt(Reader.BaseStream.Length))
                    Dim stream As New System.IO.MemoryStream(myData, 0, myData.Length)
                    stream.Write(myData, 0, myData.Length)
                    ' The Write leaves the position at the end, so it must go back to 0 before
                    ' decoding.
                    stream.Position = 0
                    Reader.Dispose()
                    myData = Nothing
                    Dim fullImage As Image = Image.FromStream(stream)
                    Dim resizedImage = New Bitmap(fullImage, New Size(300, 300))
                    fullImage.Dispose()
                    GC.Collect()
                    Return resizedImage
                Next
            End If
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка получения фото для товара: " & goodId)
        End Try
        Return New Bitmap(1, 1)
    End Function
End Class
End Namespace
