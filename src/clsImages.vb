' Moves picture data between files, byte arrays and Image objects: ReadImageToByteArray loads a
' file's bytes, and GetImageFromByteArray decodes such bytes into an Image. Both show a message
' box on failure rather than throwing.
Imports System.Data.SqlClient
Imports System.IO
Public Class clsImages

    Public Shared Function ReadImageToByteArray(ByVal strFileName As String, Optional ByRef intSize As Integer = 0) As Byte()
        Dim bytBLOBData() As Byte = Nothing
        Dim fsImage As FileStream = Nothing
        Try
            fsImage = New FileStream(strFileName, FileMode.Open, FileAccess.Read)

            Dim fDetails As New FileInfo(strFileName)

            Dim lngByteSize As Long = fDetails.Length

            intSize = CInt(lngByteSize)

            Dim strSize As Long

            strSize = Convert.ToInt32(lngByteSize)

            ' The array length equals the file length, so a 0-byte file gives an empty array
            ' (upper bound -1).
            ReDim bytBLOBData(strSize - 1)

            fsImage.Read(bytBLOBData, 0, CInt(strSize))


        Catch ex As Exception
            MessageBox.Show("Error reading image to array :" & ex.Message)
        Finally
            If fsImage IsNot Nothing Then fsImage.Close()
        End Try

        Return bytBLOBData

    End Function

    Public Shared Function GetImageFromByteArray(ByVal bytePicture As Byte()) As Image
        Dim tempImage As Image = Nothing
        Dim m1 As MemoryStream = Nothing
        Try
            m1 = New System.IO.MemoryStream(bytePicture)

            tempImage = Image.FromStream(m1)

        Catch ex As Exception
            MessageBox.Show("GetImageFromByteArray :" & ex.Message)
        Finally
            ' On success the stream stays open, because an Image made by FromStream needs its
            ' stream for its whole lifetime.
            If m1 IsNot Nothing AndAlso tempImage Is Nothing Then
                m1.Close()
                m1.Dispose()
            End If
        End Try


        Return tempImage
    End Function
End Class
