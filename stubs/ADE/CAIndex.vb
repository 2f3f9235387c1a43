' Stand-in for the engine's ADEW.CAIndex COM class: one index of a table, with its labels.
Imports System.Globalization

Namespace ADEW
    Public Class CAIndex
        Private m_engine As CAEngine
        Private m_dim As TableDim

        Friend Sub New(ByVal engine As CAEngine, ByVal indexDim As TableDim)
            m_engine = engine
            m_dim = indexDim
        End Sub

        ''' <summary>
        ''' Setting it renames the object that the index belongs to.
        ''' </summary>
        Public Property Name() As String
            Get
                Return m_dim.Name
            End Get
            Set(ByVal value As String)
                m_engine.ResetError()
                Dim obj As CAObject = m_engine.Find(m_dim.Name)
                If obj Is Nothing Then
                    m_engine.SetError(7, "There is no object named " & m_dim.Name & ".")
                    Return
                End If
                obj.Name = value
                m_dim.Name = obj.Name
            End Set
        End Property

        Public ReadOnly Property IndexElements() As Integer
            Get
                Return m_dim.Labels.Length
            End Get
        End Property

        Public Function GetValueByNumber(ByVal position As Integer) As Object
            m_engine.ResetError()
            If position < 1 Or position > m_dim.Labels.Length Then
                m_engine.SetError(18, "Position " & position & " is not in index " & m_dim.Name & ".")
                Return Nothing
            End If
            Return m_dim.Labels(position - 1)
        End Function

        Public Function GetNumberByValue(ByVal value As Object) As Integer
            m_engine.ResetError()
            Dim n As Integer = Position(m_dim, value)
            If n = 0 Then m_engine.SetError(18, CStr(value) & " is not a label of index " & m_dim.Name & ".")
            Return n
        End Function

        ''' <summary>
        ''' The 1-based position of the label that equals value (as a number where both are), or 0.
        ''' </summary>
        Friend Shared Function Position(ByVal indexDim As TableDim, ByVal value As Object) As Integer
            Dim text As String = Convert.ToString(value, CultureInfo.InvariantCulture)
            Dim number As Double
            Dim isNumber As Boolean = Double.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, number)
            For i As Integer = 0 To indexDim.Labels.Length - 1
                Dim label As Object = indexDim.Labels(i)
                If TypeOf label Is Double Then
                    If isNumber AndAlso CDbl(label) = number Then Return i + 1
                ElseIf String.Equals(CStr(label), text, StringComparison.OrdinalIgnoreCase) Then
                    Return i + 1
                End If
            Next
            Return 0
        End Function
    End Class
End Namespace
