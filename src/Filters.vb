' Applies in-place pixel filters (contrast, brightness, inversion, grayscale, per-channel offsets
' and gamma) to a GDI+ Bitmap. Each filter locks the bits as 24-bit RGB and walks them with an
' unmanaged pointer. Every filter follows the same order: refuse 8-bit indexed bitmaps, check its
' arguments, lock the whole image, walk each row and then skip the row padding, unlock, and return
' the Bitmap it was given. The pointer, bitmap data, loop counters and channel values are shared
' fields, and each call resets them before its loop.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Public Class Filters
#Region "Variables"
    'our Bitmap data
    Private Shared bmData As BitmapData
    '---image pixel to be processed
    Private Shared ptr As IntPtr
    '---image pixel value for y
    Private Shared Red, Green, Blue As Integer
    '---x and y coordinates
    Private Shared x, y As Integer
    '---the offset between each line of bits
    Private Shared nOffset As Integer

#End Region

#Region "Functions"

    '///////////////////////////////////////////////////////////////////////
    'Contrast
    '///////////////////////////////////////////////////////////////////////

    Public Shared Function ContrastFilter(ByVal ContrastValue As Integer, ByRef b As Bitmap) As Bitmap
        ' An indexed 8-bit image is refused with a message box before anything is locked, so the
        ' caller gets Nothing and the bitmap is unchanged.
        If b.PixelFormat = PixelFormat.Format8bppIndexed Then
            MsgBox("256 colors bitmap are not supported.", MsgBoxStyle.Critical, "Error")
            Return Nothing
        End If

        ' A value outside -100..100 returns Nothing without touching the image.
        If ContrastValue < -100 Or ContrastValue > 100 Then
            Return Nothing
        End If
        ' Prepare filter.
        Dim contrast As Double
        ' The factor is ((100 + value) / 100) squared. A value of 50 gives 1.5 squared = 2.25, 0
        ' gives 1 and leaves pixels unchanged, and -100 gives 0, which turns every channel into
        ' 127.5, stored as 128.
        contrast = (100 + ContrastValue) / 100
        contrast = contrast * contrast

        ' Lock image.
        bmData = b.LockBits(New Rectangle(0, 0, b.Width, b.Height), ImageLockMode.ReadWrite, PixelFormat.Format24bppRgb)
        Dim pixel As Double

        '---get the ptr to the bits
        ptr = bmData.Scan0

        '---get the nOffset between each line of bits
        nOffset = bmData.Stride - b.Width * 3

        ' Stride is the padded row length in bytes. After Width * 3 pixel bytes the pointer jumps
        ' nOffset further to reach the next row: a 5-pixel row uses 15 bytes, but a stride of 16
        ' gives nOffset 1.
        For y = 0 To b.Height - 1
            ' In 24bpp GDI+ memory each pixel is stored blue, green, red, so offsets 0, 1 and 2
            ' from ptr are those channels.
            For x = 0 To b.Width - 1
                'Blue 
                Blue = Marshal.ReadByte(ptr, 0)
                ' Each channel is scaled to 0..1, centred on 0.5, multiplied by the factor, scaled
                ' back and clamped. With factor 2.25, blue 100 gives (0.392 - 0.5) * 2.25 + 0.5 =
                ' 0.257, and 0.257 * 255 = 65.6, written as 66. Blue 200 reaches 290 and is
                ' clamped to 255.
                pixel = Blue / 255.0
                pixel -= 0.5
                pixel *= contrast
                pixel += 0.5
                pixel *= 255
                If pixel < 0 Then pixel = 0
                If pixel > 255 Then pixel = 255
                Marshal.WriteByte(ptr, 0, CByte(pixel))
                'Green
                Green = Marshal.ReadByte(ptr, 1)
                pixel = Green / 255.0
                pixel -= 0.5
                pixel *= contrast
                pixel += 0.5
                pixel *= 255
                If pixel < 0 Then pixel = 0
                If pixel > 255 Then pixel = 255
                Marshal.WriteByte(ptr, 1, CByte(pixel))
                'Red
                Red = Marshal.ReadByte(ptr, 2)
                pixel = Red / 255.0
                pixel -= 0.5
                pixel *= contrast
                pixel += 0.5
                pixel *= 255
                If pixel < 0 Then pixel = 0
                If pixel > 255 Then pixel = 255
                Marshal.WriteByte(ptr, 2, CByte(pixel))

                ' ptr itself is the cursor, so it steps 3 bytes to the next pixel.
                ptr = New IntPtr(ptr.ToInt64() + 3)
            Next
            ptr = New IntPtr(ptr.ToInt64() + nOffset)
        Next


        ' Unlock image and return.
        b.UnlockBits(bmData)
        ' The Bitmap passed in has been changed in place and is the object returned.
        Return b
    End Function

    '///////////////////////////////////////////////////////////////////////
    'Brightness
    '///////////////////////////////////////////////////////////////////////

    '-----sends back a lightened version of the image
    Public Shared Function BrightnessFilter(ByVal BrightnessValue As Integer, ByRef b As Bitmap) As Bitmap
        If b.PixelFormat = PixelFormat.Format8bppIndexed Then
            MsgBox("256 colors bitmap are not supported.", MsgBoxStyle.Critical, "Error")
            Return Nothing
        End If

        ' A zero offset returns Nothing instead of the bitmap, so a no-change request gives the
        ' caller no image back.
        If BrightnessValue = 0 Then
            Return Nothing
        End If

        Dim pixel As Integer

        '---lock the bits to be processed
        bmData = b.LockBits(New Rectangle(0, 0, b.Width, b.Height), ImageLockMode.ReadWrite, PixelFormat.Format24bppRgb)

        '---get the ptr to the bits
        ptr = bmData.Scan0

        '---get the nOffset between each line of bits
        nOffset = bmData.Stride - b.Width * 3

        '---go through the bit lines
        For y = 0 To b.Height - 1
            '---go through each pixel 
            For x = 0 To (b.Width * 3) - 1
                ' Every byte in the row gets the same offset, whether blue, green or red. For
                ' example, 250 + 20 = 270 is clamped to 255, and 10 - 30 = -20 is clamped to 0.
                pixel = Marshal.ReadByte(ptr, 0)
                pixel += BrightnessValue
                If pixel > 255 Then pixel = 255
                If pixel < 0 Then pixel = 0
                Marshal.WriteByte(ptr, 0, CByte(pixel))
                ' The pointer moves one byte, not one pixel, because this inner loop counts Width
                ' * 3 bytes.
                ptr = New IntPtr(ptr.ToInt64() + 1)
            Next
            ptr = New IntPtr(ptr.ToInt64() + nOffset)
        Next
        '---unlock the bits
        b.UnlockBits(bmData)
        Return b
    End Function

    '///////////////////////////////////////////////////////////////////////
    'Invert
    '///////////////////////////////////////////////////////////////////////

    '-----sends back an inverted version of the image
    Public Shared Function Invert(ByRef b As Bitmap) As Bitmap
        If b.PixelFormat = PixelFormat.Format8bppIndexed Then
            MsgBox("256 colors bitmap are not supported.", MsgBoxStyle.Critical, "Error")
            Return Nothing
        End If

        'Lock image. 
        bmData = b.LockBits(New Rectangle(0, 0, b.Width, b.Height), ImageLockMode.ReadWrite, PixelFormat.Format24bppRgb)

        '---get the ptr to the bits
        ptr = bmData.Scan0

        '---get the nOffset between each line of bits
        nOffset = bmData.Stride - b.Width * 3

        For y = 0 To b.Height - 1
            For x = 0 To (b.Width * 3) - 1
                ' Each byte becomes 255 minus itself, so 100 becomes 155 and 0 and 255 swap;
                ' applying Invert twice restores the image.
                Marshal.WriteByte(ptr, 0, CByte(255 - Marshal.ReadByte(ptr, 0)))
                ptr = New IntPtr(ptr.ToInt64() + 1)
            Next
            ptr = New IntPtr(ptr.ToInt64() + nOffset)
        Next

        ' Unlock image and return.
        b.UnlockBits(bmData)
        Return b
    End Function

    '///////////////////////////////////////////////////////////////////////
    'Grayscale
    '///////////////////////////////////////////////////////////////////////

    '-----sends back a grayscale version of the image
    Public Shared Function Grayscale(ByRef b As Bitmap) As Bitmap
        If b.PixelFormat = PixelFormat.Format8bppIndexed Then
            MsgBox("256 colors bitmap are not supported.", MsgBoxStyle.Critical, "Error")
            Return Nothing
        End If

        Dim Gray As Byte

        'Lock image. 
        bmData = b.LockBits(New Rectangle(0, 0, b.Width, b.Height), ImageLockMode.ReadWrite, PixelFormat.Format24bppRgb)

        '---get the ptr to the bits
        ptr = bmData.Scan0

        '---get the nOffset between each line of bits
        nOffset = bmData.Stride - b.Width * 3

        For y = 0 To b.Height - 1
            For x = 0 To b.Width - 1
                Blue = Marshal.ReadByte(ptr, 0)
                Green = Marshal.ReadByte(ptr, 1)
                Red = Marshal.ReadByte(ptr, 2)

                ' The weights add to 1, so the sum stays within 0..255 and CByte cannot overflow.
                ' Pure red 255 gives 76.2, stored as 76, and that one value is written to all
                ' three channels.
                Gray = CByte((0.299 * Red) + (0.587 * Green) + (0.114 * Blue))
                Marshal.WriteByte(ptr, 0, Gray)
                Marshal.WriteByte(ptr, 1, Gray)
                Marshal.WriteByte(ptr, 2, Gray)
                ptr = New IntPtr(ptr.ToInt64() + 3)
            Next
            ptr = New IntPtr(ptr.ToInt64() + nOffset)
        Next

        ' Unlock image and return.
        b.UnlockBits(bmData)
        Return b
    End Function

    '///////////////////////////////////////////////////////////////////////
    'Adjust Colors
    '///////////////////////////////////////////////////////////////////////

    '-----sends back an image with the colors adjusted
    Public Shared Function AdjustColors(ByRef b As Bitmap, ByVal RedValue As Integer, ByVal BlueValue As Integer, ByVal GreenValue As Integer) As Bitmap
        If b.PixelFormat = PixelFormat.Format8bppIndexed Then
            MsgBox("256 colors bitmap are not supported.", MsgBoxStyle.Critical, "Error")
            Return Nothing
        End If

        'Lock image. 
        bmData = b.LockBits(New Rectangle(0, 0, b.Width, b.Height), ImageLockMode.ReadWrite, PixelFormat.Format24bppRgb)

        '---get the ptr to the bits
        ptr = bmData.Scan0

        '---get the nOffset between each line of bits
        nOffset = bmData.Stride - b.Width * 3

        For y = 0 To b.Height - 1
            For x = 0 To b.Width - 1
                Blue = Marshal.ReadByte(ptr, 0)
                Green = Marshal.ReadByte(ptr, 1)
                Red = Marshal.ReadByte(ptr, 2)

                ' Each channel gets its own offset and is clamped with Max then Min, so red 250
                ' with RedValue 10 becomes 255. The parameters arrive in red, blue, green order,
                ' unlike AdjustGamma's red, green, blue.
                Red += RedValue
                Red = Math.Max(Red, 0)
                Red = Math.Min(Red, 255)

                Green += GreenValue
                Green = Math.Max(Green, 0)
                Green = Math.Min(Green, 255)

                Blue += BlueValue
                Blue = Math.Max(Blue, 0)
                Blue = Math.Min(Blue, 255)

                Marshal.WriteByte(ptr, 0, CByte(Blue))
                Marshal.WriteByte(ptr, 1, CByte(Green))
                Marshal.WriteByte(ptr, 2, CByte(Red))
                ptr = New IntPtr(ptr.ToInt64() + 3)
            Next
            ptr = New IntPtr(ptr.ToInt64() + nOffset)
        Next

        ' Unlock image.
        b.UnlockBits(bmData)
        Return b
    End Function

    '///////////////////////////////////////////////////////////////////////
    'Gamma Adjust
    '///////////////////////////////////////////////////////////////////////

    '-----adjusts gamma on an image
    Public Shared Function AdjustGamma(ByRef b As Bitmap, ByVal RedValue As Double, ByVal GreenValue As Double, ByVal BlueValue As Double) As Bitmap

        If b.PixelFormat = PixelFormat.Format8bppIndexed Then
            MsgBox("256 colors bitmap are not supported.", MsgBoxStyle.Critical, "Error")
            Return Nothing
        End If

        ' Each gamma must lie within 0.2..5.0; any value outside returns Nothing before the image
        ' is locked.
        If RedValue < 0.2 Or RedValue > 5.0 Then
            Return Nothing
        End If
        If GreenValue < 0.2 Or GreenValue > 5.0 Then
            Return Nothing
        End If
        If BlueValue < 0.2 Or BlueValue > 5.0 Then
            Return Nothing
        End If

        ' The tables are indexed by a channel byte, so only entries 0 to 255 are filled and read.
        Dim redGamma(256), greenGamma(256), blueGamma(256) As Byte


        For i As Integer = 0 To 255
            ' Each entry maps i to 255 * (i/255)^(1/gamma) plus 0.5 for rounding. Gamma 2 maps 64
            ' to 127.75 + 0.5 = 128.25, stored as 128, so a gamma above 1 brightens midtones. The
            ' Min cap matters at i = 255: there 255.5 rounds half-to-even under CInt to 256, which
            ' CByte could not hold.
            redGamma(i) = CByte(Math.Min(255, CInt(255.0 * System.Math.Pow((i / 255.0), 1.0 / RedValue) + 0.5)))
            greenGamma(i) = CByte(Math.Min(255, CInt((255.0 * System.Math.Pow(i / 255.0, 1.0 / GreenValue)) + 0.5)))
            blueGamma(i) = CByte(Math.Min(255, CInt((255.0 * System.Math.Pow(i / 255.0, 1.0 / BlueValue)) + 0.5)))
        Next i

        'Lock image. 
        bmData = b.LockBits(New Rectangle(0, 0, b.Width, b.Height), ImageLockMode.ReadWrite, PixelFormat.Format24bppRgb)

        '---get the ptr to the bits
        ptr = bmData.Scan0

        '---get the nOffset between each line of bits
        nOffset = bmData.Stride - b.Width * 3

        For y = 0 To b.Height - 1
            For x = 0 To b.Width - 1
                ' The tables are built once before locking, so each pixel costs three lookups
                ' instead of three Pow calls.
                Marshal.WriteByte(ptr, 0, blueGamma(Marshal.ReadByte(ptr, 0)))
                Marshal.WriteByte(ptr, 1, greenGamma(Marshal.ReadByte(ptr, 1)))
                Marshal.WriteByte(ptr, 2, redGamma(Marshal.ReadByte(ptr, 2)))
                ptr = New IntPtr(ptr.ToInt64() + 3)
            Next
            ptr = New IntPtr(ptr.ToInt64() + nOffset)
        Next

        ' Unlock image
        b.UnlockBits(bmData)
        Return b
    End Function

#End Region

End Class
