''' <summary>
''' Sets the Dbcocx caption to the given number, copies the top 18% of its picture into a new
''' bitmap, shows it in pbxBarCode, saves it as JPEG beside the executable, then reads that file
''' back and returns its bytes.
''' </summary>
Public Class frmBarCode
	Friend Function BarCode(ByVal BCaption As Long) As Byte()
		Dim sizBarCode As Size
		Dim recBarcode As Rectangle
		Dim sourceX, sourceY, sourceWidth As Integer
		Dim bmpBarCode As Bitmap
		Dim grBarCode As Graphics
        '----------------------
        Dim theImg() As Byte
        Dim MyStream As System.IO.FileStream
        Dim SavedPic As System.IO.BinaryReader

        Dbcocx.Caption = CStr(BCaption)
        sourceX = 0
        sourceY = 0
        sourceWidth = Dbcocx.picture.Size.Width
        sizBarCode = Dbcocx.picture.Size
        ' The same rectangle serves as source and destination, so pixels copy unscaled, e.g. a
        ' 200x100 picture yields a 200x18 strip.
        recBarcode = New Rectangle(sourceX, sourceY, sourceWidth, CInt(sizBarCode.Height * 0.18))
        bmpBarCode = New Bitmap(Dbcocx.picture.Size.Width, CInt(Dbcocx.picture.Size.Height * 0.18))
        grBarCode = Graphics.FromImage(bmpBarCode)

        grBarCode.DrawImage(Dbcocx.picture, recBarcode, recBarcode, GraphicsUnit.Pixel)
        grBarCode.Dispose()

        pbxBarCode.Image = bmpBarCode
        ' Each call overwrites BC.jpg, so the returned bytes are JPEG-encoded rather than raw
        ' pixels.
        pbxBarCode.Image.Save(Application.StartupPath & "\BC.jpg", Imaging.ImageFormat.Jpeg)

        MyStream = New IO.FileStream(Application.StartupPath & "\BC.jpg", IO.FileMode.Open, IO.FileAccess.Read)
        SavedPic = New IO.BinaryReader(MyStream)
        theImg = SavedPic.ReadBytes(CInt(MyStream.Length))

        SavedPic.Close()
        MyStream.Close()
        Return theImg

    End Function

End Class
