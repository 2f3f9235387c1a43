' Stand-in for the engine's ADEW.CAPicture COM class: the image file that an object's Pict
' attribute names, encoded on request; and the encoding that graphs share.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices.ComTypes

Namespace ADEW
    Public Class CAPicture
        Private m_engine As CAEngine
        Private m_path As String

        Friend Sub New(ByVal engine As CAEngine, ByVal path As String)
            m_engine = engine
            m_path = path
        End Sub

        Public Function ToStream(ByVal stream As Object, ByVal mimeType As String) As Boolean
            Return Save(Nothing, stream, mimeType)
        End Function

        Friend Function Save(ByVal file As String, ByVal stream As Object, ByVal mimeType As String) As Boolean
            m_engine.ResetError()
            Dim img As Image
            Try
                img = Image.FromFile(m_path)
            Catch ex As Exception
                m_engine.SetError(16, "Could not read the picture " & m_path & ": " & ex.Message)
                Return False
            End Try
            Using img
                Return Encode(m_engine, img, file, stream, mimeType)
            End Using
        End Function

        ''' <summary>
        ''' Writes img as mimeType (image/png, image/jpeg, image/gif or image/bmp) to file, or where
        ''' file is Nothing through the stream's IStream.Write.
        ''' </summary>
        Friend Shared Function Encode(ByVal engine As CAEngine, ByVal img As Image, ByVal file As String, ByVal stream As Object, ByVal mimeType As String) As Boolean
            Dim format As ImageFormat
            Select Case LCase(mimeType)
                Case "image/png" : format = ImageFormat.Png
                Case "image/jpeg" : format = ImageFormat.Jpeg
                Case "image/gif" : format = ImageFormat.Gif
                Case "image/bmp" : format = ImageFormat.Bmp
                Case Else
                    engine.SetError(17, "Unknown MIME type " & mimeType & ".")
                    Return False
            End Select
            Dim bytes() As Byte
            Using ms As New MemoryStream
                img.Save(ms, format)
                bytes = ms.ToArray()
            End Using
            Try
                If file IsNot Nothing Then
                    System.IO.File.WriteAllBytes(file, bytes)
                Else
                    CType(stream, IStream).Write(bytes, bytes.Length, IntPtr.Zero)
                End If
                Return True
            Catch ex As Exception
                engine.SetError(9, "Could not write the picture: " & ex.Message)
                Return False
            End Try
        End Function
    End Class
End Namespace
