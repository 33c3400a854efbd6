' Stand-in for the package OpenCvSharp4.Extensions, which is not served here: only the member that the
' viewer calls, BitmapConverter.ToBitmap(Mat), for the 8-bit 3-channel BGR frames that VideoCapture.Read,
' Cv2.WarpAffine and Cv2.Flip give. The pixels are copied row by row into a 24-bit Bitmap, whose memory
' order is also B, G, R.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Namespace OpenCvSharp.Extensions
    Public NotInheritable Class BitmapConverter
        Public Shared Function ToBitmap(src As Mat) As Bitmap
            If src.Type() <> MatType.CV_8UC3 Then
                Throw New NotSupportedException("Only 8-bit 3-channel images are supported: " & src.Type().ToString())
            End If
            Dim bmp As New Bitmap(src.Cols, src.Rows, PixelFormat.Format24bppRgb)
            Dim data As BitmapData = bmp.LockBits(New Rectangle(0, 0, src.Cols, src.Rows), ImageLockMode.WriteOnly, bmp.PixelFormat)
            Dim row(src.Cols * 3 - 1) As Byte
            For y = 0 To src.Rows - 1
                Marshal.Copy(src.Ptr(y), row, 0, row.Length)
                Marshal.Copy(row, 0, IntPtr.Add(data.Scan0, y * data.Stride), row.Length)
            Next
            bmp.UnlockBits(data)
            Return bmp
        End Function
    End Class
End Namespace
