Imports System.Drawing.Imaging
Imports System.IO

''' <summary>
''' The second label type of frmBarCodePrinter ("نوع 1"). frmBarCodeGenerator keeps only the bars
''' of the barcode; this one keeps the whole picture, the bars with the number written under them.
''' </summary>
Public Class frmBarCodeGenerator2
    Friend Function BarCode2(ByVal BCaption As Long) As Byte()

        Me.Dbcocx.Caption = BCaption
        ' The whole picture is copied unscaled.
        Dim PictureRect As New Rectangle(0, 0, Me.Dbcocx.picture.Size.Width, Me.Dbcocx.picture.Size.Height)
        Dim GraphicsPicture As New Bitmap(Me.Dbcocx.picture.Size.Width, Me.Dbcocx.picture.Size.Height)
        Using Drawing As Graphics = Graphics.FromImage(GraphicsPicture)
            Drawing.Clear(Color.White)
            Drawing.DrawImage(Me.Dbcocx.picture, PictureRect, PictureRect, GraphicsUnit.Pixel)
        End Using
        Me.pbxBarCode.Image = GraphicsPicture

        ' The label report takes JPEG bytes, saved and read back as frmBarCodeGenerator does.
        Dim FileName As String = Path.Combine(Application.StartupPath, "BC.jpg")
        Me.pbxBarCode.Image.Save(FileName, ImageFormat.Jpeg)
        Return File.ReadAllBytes(FileName)

    End Function
End Class
