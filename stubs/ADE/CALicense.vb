' Stand-in for the engine's two licence classes. No engine licence can be had here: NewCAEngine
' always refuses.
Imports System.Runtime.InteropServices

Namespace ADEW
    <Guid("560D521B-CD72-11D1-8907-0020AFDD14CB")> _
    Public Class CALicense
        Private m_errorCode As Integer
        Private m_errorText As String = ""

        Public Function NewCAEngine() As CAEngine
            m_errorCode = 1
            m_errorText = "No engine licence can be had here."
            Return Nothing
        End Function

        Public ReadOnly Property ErrorCode() As Integer
            Get
                Return m_errorCode
            End Get
        End Property

        Public ReadOnly Property ErrorText() As String
            Get
                Return m_errorText
            End Get
        End Property
    End Class
End Namespace

Namespace ADE
    ''' <summary>
    ''' The out-of-process licence refuses as the in-process one does, and has an OutputBuffer.
    ''' </summary>
    <Guid("C1D8F058-CD72-11D1-AEA4-0040054234B1")> _
    Public Class CALicense
        Inherits ADEW.CALicense

        Public ReadOnly Property OutputBuffer() As String
            Get
                Return ""
            End Get
        End Property
    End Class
End Namespace
