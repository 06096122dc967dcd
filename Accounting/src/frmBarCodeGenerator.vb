Imports System.Drawing.Imaging
Imports System.IO

Public Class frmBarCodeGenerator
    ''' <summary>
    ''' Returns the JPEG bytes of the top strip of the control's picture after setting its caption
    ''' to the number.
    ''' </summary>
    Friend Function BarCode(ByVal BCaption As Long) As Byte()

        Me.Dbcocx.Caption = BCaption
        ' Keeps the full width but only the top 18% of the height, so a 200-pixel-high picture
        ' gives a 36-pixel strip.
        Dim PictureRect As New Rectangle(0, 0, Me.Dbcocx.picture.Size.Width, Me.Dbcocx.picture.Size.Height * 0.18)
        Dim GraphicsPicture As New Bitmap(Me.Dbcocx.picture.Size.Width, CInt(Me.Dbcocx.picture.Size.Height * 0.18))
        Dim Drawing As Graphics = Graphics.FromImage(GraphicsPicture)
        Drawing.DrawImage(Me.Dbcocx.picture, PictureRect, PictureRect, GraphicsUnit.Pixel)
        Drawing.Dispose()
        Me.pbxBarCode.Image = GraphicsPicture
        ' Every call overwrites the same BC.jpg, which is then read back as the result.
        Me.pbxBarCode.Image.Save(Path.Combine(Application.StartupPath, "BC.jpg"), ImageFormat.Jpeg)

        Dim Fs As New FileStream(Path.Combine(Application.StartupPath, "BC.jpg"), FileMode.Open, FileAccess.Read)
        Dim Br As New BinaryReader(Fs)
        Dim barr As Byte() = Br.ReadBytes(CInt(Fs.Length))
        Br.Close()
        Fs.Close()

        Return barr

    End Function
End Class
