' Stand-in for the engine's ADEW.CAObject COM class: one named object of the model, its attributes
' and the value of its Definition.
Imports System.Globalization

Namespace ADEW
    Public Class CAObject
        Friend m_engine As CAEngine
        Friend m_module As CAObject
        Friend m_attributes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private m_name As String
        Private m_classType As String
        Private m_resultType As Short
        Private m_methodEvaluationTimeLimit As Integer

        Friend Sub New(ByVal engine As CAEngine, ByVal name As String, ByVal classType As String, ByVal inModule As CAObject)
            m_engine = engine
            m_name = name
            m_classType = classType
            m_module = inModule
            m_methodEvaluationTimeLimit = engine.DefaultEvaluationTimeLimit
        End Sub

        Public Property Name() As String
            Get
                Return m_name
            End Get
            Set(ByVal value As String)
                m_engine.ResetError()
                If m_engine.CheckName(value, Me) Then m_name = value
            End Set
        End Property

        Public Property ClassType() As String
            Get
                Return m_classType
            End Get
            Set(ByVal value As String)
                m_engine.ResetError()
                Dim cls As String = m_engine.FindClass(value)
                If cls IsNot Nothing Then m_classType = cls
            End Set
        End Property

        Public Property ResultType() As Short
            Get
                Return m_resultType
            End Get
            Set(ByVal value As Short)
                m_engine.ResetError()
                If value < 0 Or value > 7 Then
                    m_engine.SetError(12, "ResultType must be from 0 to 7.")
                Else
                    m_resultType = value
                End If
            End Set
        End Property

        Public Property MethodEvaluationTimeLimit() As Integer
            Get
                Return m_methodEvaluationTimeLimit
            End Get
            Set(ByVal value As Integer)
                ' The value is only stored in this stub and never cuts an evaluation short, unlike
                ' the engine's class, which aborts this object's evaluation once the limit is
                ' passed.
                m_methodEvaluationTimeLimit = value
            End Set
        End Property

        Friend ReadOnly Property Definition() As String
            Get
                Dim def As String = Nothing
                m_attributes.TryGetValue("Definition", def)
                If def Is Nothing Then Return ""
                Return def.Trim()
            End Get
        End Property

        ''' <summary>
        ''' -1 no definition (or one that does not parse), 0 expression, 1 edit table, 5 list,
        ''' 6 list of text.
        ''' </summary>
        Public ReadOnly Property DefinitionType() As Integer
            Get
                If Definition = "" Then Return -1
                Dim e As Expr
                Try
                    e = Parser.Parse(Definition)
                Catch ex As EvalException
                    Return -1
                End Try
                If e.Kind = "Table" Then Return 1
                If e.Kind <> "List" Then Return 0
                For Each item As Expr In e.Items
                    If item.Kind <> "Text" Then Return 5
                Next
                Return 6
            End Get
        End Property

        Public Function GetAttribute(ByVal name As String) As Object
            m_engine.ResetError()
            Dim value As String = Nothing
            If Not m_attributes.TryGetValue(name, value) Then Return Nothing
            If String.Equals(name, "Pict", StringComparison.OrdinalIgnoreCase) Then Return New CAPicture(m_engine, value)
            Return value
        End Function

        Public Function SetAttribute(ByVal name As String, ByVal value As Object) As Boolean
            m_engine.ResetError()
            If Not CAEngine.IsIdentifier(name) Then
                m_engine.SetError(13, "'" & name & "' is not an attribute name.")
                Return False
            End If
            m_attributes(name) = Convert.ToString(value, CultureInfo.InvariantCulture)
            Return True
        End Function

        ''' <summary>
        ''' The value: a Double or String, or for an array a .NET array of its cells.
        ''' </summary>
        Public Function Result() As Object
            m_engine.ResetError()
            Dim v As Object = Compute(Nothing)
            Dim t As TableValue = TryCast(v, TableValue)
            If t Is Nothing Then Return v
            Dim lengths(t.Dims.Count - 1) As Integer
            For d As Integer = 0 To lengths.Length - 1
                lengths(d) = t.Dims(d).Labels.Length
            Next
            Dim a As Array = Array.CreateInstance(GetType(Object), lengths)
            Dim position(lengths.Length - 1) As Integer
            For Each cell As Object In t.Cells
                a.SetValue(cell, position)
                For d As Integer = lengths.Length - 1 To 0 Step -1
                    position(d) += 1
                    If position(d) < lengths(d) Or d = 0 Then Exit For
                    position(d) = 0
                Next
            Next
            Return a
        End Function

        ''' <summary>
        ''' The object's value, or expr's where it is given; Nothing with the error set when it
        ''' can't be evaluated.
        ''' </summary>
        Private Function Compute(ByVal expr As String) As Object
            Try
                If expr Is Nothing Then Return m_engine.ValueOf(Me)
                Return m_engine.Eval(Parser.Parse(expr), m_name)
            Catch ex As EvalException
                m_engine.SetError(11, ex.Message)
                Return Nothing
            End Try
        End Function

        Private Function Table(ByVal v As Object, ByVal tableType As String) As CATable
            If v Is Nothing Then Return Nothing
            Return New CATable(Me, tableType, TableValue.FromValue(v))
        End Function

        Public Function ResultTable() As CATable
            m_engine.ResetError()
            Return Table(Compute(Nothing), "R")
        End Function

        Public Function Evaluate(ByVal expr As String) As CATable
            m_engine.ResetError()
            Return Table(Compute(expr), "R")
        End Function

        ''' <summary>
        ''' Makes the definition an edit table over the named indexes, every cell 0.
        ''' </summary>
        Public Function CreateDefTable(ByVal indexNames() As String) As Boolean
            m_engine.ResetError()
            Dim names As New List(Of String)
            Dim count As Integer = 1
            For Each name As String In indexNames
                Dim index As CAObject = m_engine.Find(name.Trim())
                If index Is Nothing OrElse index.ClassType <> "Index" OrElse (index.DefinitionType <> 5 And index.DefinitionType <> 6) Then
                    m_engine.SetError(14, "'" & name & "' is not an index defined by a list.")
                    Return False
                End If
                Dim v As Object = index.Compute(Nothing)
                If v Is Nothing Then Return False
                count *= CType(v, TableValue).Cells.Length
                names.Add(index.Name)
            Next
            Dim cells(count - 1) As String
            For i As Integer = 0 To count - 1
                cells(i) = "0"
            Next
            m_attributes("Definition") = "Table(" & String.Join(", ", names) & ")(" & String.Join(", ", cells) & ")"
            Return True
        End Function

        Public Function DefTable() As CATable
            m_engine.ResetError()
            If DefinitionType <> 1 Then
                m_engine.SetError(15, m_name & " is not defined by an edit table.")
                Return Nothing
            End If
            Return Table(Compute(Nothing), "D")
        End Function

        Private Function Picture() As CAPicture
            Dim pict As Object = GetAttribute("Pict")
            If pict Is Nothing Then m_engine.SetError(16, m_name & " has no picture.")
            Return CType(pict, CAPicture)
        End Function

        Public Function PictureToFile(ByVal file As String, ByVal mimeType As String) As Boolean
            Dim pict As CAPicture = Picture()
            Return pict IsNot Nothing AndAlso pict.Save(file, Nothing, mimeType)
        End Function

        Public Function PictureToStream(ByVal stream As Object, ByVal mimeType As String) As Boolean
            Dim pict As CAPicture = Picture()
            Return pict IsNot Nothing AndAlso pict.Save(Nothing, stream, mimeType)
        End Function
    End Class
End Namespace
