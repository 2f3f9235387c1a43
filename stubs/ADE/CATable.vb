' Stand-in for the engine's ADEW.CATable COM class: a view of an object's value ("R") or of its
' edit table ("D") over some of its indexes; sub-tables share the cells of the table they come from.
Imports System.Drawing
Imports System.Globalization

Namespace ADEW
    Public Class CATable
        Private m_object As CAObject
        Private m_tableType As String
        Private m_data As TableValue
        ' Per dimension of m_data: the 0-based position it is fixed at, or -1 where it is free.
        Private m_fixed() As Integer
        ' The free dimensions of m_data, in this table's order.
        Private m_order As New List(Of Integer)
        Private m_renderingStyle As CARenderingStyle

        Public Property GraphWidth As Integer = 400
        Public Property GraphHeight As Integer = 300
        Public Property GraphWithStoredPivot As Boolean

        Friend Sub New(ByVal obj As CAObject, ByVal tableType As String, ByVal data As TableValue)
            m_object = obj
            m_tableType = tableType
            m_data = data
            If tableType = "D" Then
                m_renderingStyle = obj.m_engine.DefaultDefTableRenderingStyle.Copy()
            Else
                m_renderingStyle = obj.m_engine.DefaultRenderingStyle.Copy()
            End If
            ReDim m_fixed(data.Dims.Count - 1)
            For d As Integer = 0 To data.Dims.Count - 1
                m_fixed(d) = -1
                m_order.Add(d)
            Next
        End Sub

        ' This table with its free dimension d fixed at position (0-based).
        Private Function SubTable(ByVal d As Integer, ByVal position As Integer) As CATable
            Dim t As New CATable(m_object, m_tableType, m_data)
            t.m_fixed = CType(m_fixed.Clone(), Integer())
            t.m_fixed(d) = position
            t.m_order = New List(Of Integer)(m_order)
            t.m_order.Remove(d)
            Return t
        End Function

        Private ReadOnly Property Engine() As CAEngine
            Get
                Return m_object.m_engine
            End Get
        End Property

        Public ReadOnly Property Name() As String
            Get
                Return m_object.Name
            End Get
        End Property

        Public ReadOnly Property TableType() As String
            Get
                Return m_tableType
            End Get
        End Property

        Public ReadOnly Property NumDims() As Integer
            Get
                Return m_order.Count
            End Get
        End Property

        Public ReadOnly Property IndexName(ByVal i As Integer) As String
            Get
                Return m_data.Dims(m_order(i - 1)).Name
            End Get
        End Property

        Public ReadOnly Property RenderingStyle() As CARenderingStyle
            Get
                Return m_renderingStyle
            End Get
        End Property

        ' The free dimension of m_data named indexName, or -1 with the error set.
        Private Function FindDim(ByVal indexName As String) As Integer
            For Each d As Integer In m_order
                If String.Equals(m_data.Dims(d).Name, indexName, StringComparison.OrdinalIgnoreCase) Then Return d
            Next
            Engine.SetError(19, Name & " has no index " & indexName & ".")
            Return -1
        End Function

        Public Function GetIndexObject(ByVal name As String) As CAIndex
            Engine.ResetError()
            Dim d As Integer = FindDim(name)
            If d < 0 Then Return Nothing
            Return New CAIndex(Engine, m_data.Dims(d))
        End Function

        Public Function SetIndexOrder(ByVal names() As String) As Boolean
            Engine.ResetError()
            Dim order As New List(Of Integer)
            For Each n As String In names
                Dim d As Integer = FindDim(n)
                If d < 0 Then Return False
                If Not order.Contains(d) Then order.Add(d)
            Next
            If order.Count <> m_order.Count Then
                Engine.SetError(19, "SetIndexOrder needs each index of " & Name & " once.")
                Return False
            End If
            m_order = order
            Return True
        End Function

        ''' <summary>
        ''' The offset in m_data.Cells of the cell at subscripts (labels, or 1-based positions), in
        ''' this table's index order; -1 with the error set.
        ''' </summary>
        Private Function CellOffset(ByVal subscripts() As Object, ByVal byLabels As Boolean) As Integer
            If subscripts.Length <> m_order.Count Then
                Engine.SetError(20, Name & " needs " & m_order.Count & " subscripts, not " & subscripts.Length & ".")
                Return -1
            End If
            Dim position() As Integer = CType(m_fixed.Clone(), Integer())
            For k As Integer = 0 To m_order.Count - 1
                Dim indexDim As TableDim = m_data.Dims(m_order(k))
                Dim p As Integer = 0
                If byLabels Then
                    p = CAIndex.Position(indexDim, subscripts(k))
                ElseIf Integer.TryParse(Convert.ToString(subscripts(k), CultureInfo.InvariantCulture), p) AndAlso p > indexDim.Labels.Length Then
                    p = 0
                End If
                If p < 1 Then
                    Engine.SetError(20, CStr(subscripts(k)) & " is not in index " & indexDim.Name & ".")
                    Return -1
                End If
                position(m_order(k)) = p - 1
            Next
            Dim offset As Integer = 0
            For d As Integer = 0 To m_data.Dims.Count - 1
                offset = offset * m_data.Dims(d).Labels.Length + position(d)
            Next
            Return offset
        End Function

        ''' <summary>
        ''' A cell as the rendering style shapes it.
        ''' </summary>
        Private Function Shaped(ByVal offset As Integer) As Object
            If offset < 0 Then Return Nothing
            Dim cell As Object = m_data.Cells(offset)
            If TypeOf cell Is Double Then
                If Not m_renderingStyle.NumberAsText Then Return cell
                Return CDbl(cell).ToString(If(m_renderingStyle.FullPrecision, "R", "G4"), CultureInfo.InvariantCulture)
            End If
            Select Case m_renderingStyle.StringQuotes
                Case 1 : Return "'" & CStr(cell) & "'"
                Case 2 : Return """" & CStr(cell) & """"
                Case Else : Return cell
            End Select
        End Function

        Public Function GetDataByLabels(ByVal subscripts() As Object) As Object
            Engine.ResetError()
            Return Shaped(CellOffset(subscripts, True))
        End Function

        Public Function GetDataByElements(ByVal subscripts() As Object) As Object
            Engine.ResetError()
            Return Shaped(CellOffset(subscripts, False))
        End Function

        Public Function AtomicValue() As Object
            Engine.ResetError()
            If NumDims <> 0 Then
                Engine.SetError(20, Name & " has " & NumDims & " dimensions; AtomicValue needs none.")
                Return Nothing
            End If
            Return Shaped(CellOffset(New Object() {}, False))
        End Function

        Private Function SetData(ByVal value As Object, ByVal offset As Integer) As Boolean
            If offset < 0 Then Return False
            Dim number As Double
            If Double.TryParse(Convert.ToString(value, CultureInfo.InvariantCulture), NumberStyles.Float, CultureInfo.InvariantCulture, number) Then
                m_data.Cells(offset) = number
            Else
                m_data.Cells(offset) = Convert.ToString(value, CultureInfo.InvariantCulture)
            End If
            Return True
        End Function

        Public Function SetDataByLabels(ByVal value As Object, ByVal subscripts() As Object) As Boolean
            Engine.ResetError()
            Return SetData(value, CellOffset(subscripts, True))
        End Function

        Public Function SetDataByElements(ByVal value As Object, ByVal subscripts() As Object) As Boolean
            Engine.ResetError()
            Return SetData(value, CellOffset(subscripts, False))
        End Function

        ''' <summary>
        ''' Writes the cells of an edit table back into the object's definition.
        ''' </summary>
        Public Function Update() As Boolean
            Engine.ResetError()
            If m_tableType <> "D" Then
                Engine.SetError(21, "Only a definition table can be updated.")
                Return False
            End If
            Dim names As New List(Of String)
            For Each indexDim As TableDim In m_data.Dims
                names.Add(indexDim.Name)
            Next
            Dim cells As New List(Of String)
            For Each cell As Object In m_data.Cells
                If TypeOf cell Is Double Then
                    cells.Add(CDbl(cell).ToString("R", CultureInfo.InvariantCulture))
                ElseIf CStr(cell).Contains("'") Then
                    cells.Add("""" & CStr(cell) & """")
                Else
                    cells.Add("'" & CStr(cell) & "'")
                End If
            Next
            m_object.m_attributes("Definition") = "Table(" & String.Join(", ", names) & ")(" & String.Join(", ", cells) & ")"
            Return True
        End Function

        Public Function Subscript(ByVal index As CAIndex, ByVal value As Object) As CATable
            Engine.ResetError()
            Dim d As Integer = FindDim(index.Name)
            If d < 0 Then Return Nothing
            Dim p As Integer = CAIndex.Position(m_data.Dims(d), value)
            If p = 0 Then
                Engine.SetError(20, CStr(value) & " is not in index " & index.Name & ".")
                Return Nothing
            End If
            Return SubTable(d, p - 1)
        End Function

        Public Function Slice(ByVal index As CAIndex, ByVal position As Integer) As CATable
            Engine.ResetError()
            Dim d As Integer = FindDim(index.Name)
            If d < 0 Then Return Nothing
            If position < 1 Or position > m_data.Dims(d).Labels.Length Then
                Engine.SetError(20, "Position " & position & " is not in index " & index.Name & ".")
                Return Nothing
            End If
            Return SubTable(d, position - 1)
        End Function

        ''' <summary>
        ''' A bar for each numeric cell of this table, scaled to the largest, on white.
        ''' </summary>
        Private Function Graph() As Bitmap
            Dim numbers As New List(Of Double)
            Dim count As Integer = m_data.Cells.Length
            For offset As Integer = 0 To count - 1
                Dim rest As Integer = offset
                Dim inView As Boolean = True
                For d As Integer = m_data.Dims.Count - 1 To 0 Step -1
                    Dim length As Integer = m_data.Dims(d).Labels.Length
                    If m_fixed(d) >= 0 And rest Mod length <> m_fixed(d) Then inView = False
                    rest \= length
                Next
                If inView And TypeOf m_data.Cells(offset) Is Double Then numbers.Add(CDbl(m_data.Cells(offset)))
            Next
            Dim bmp As New Bitmap(GraphWidth, GraphHeight)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                Dim largest As Double = 0
                For Each n As Double In numbers
                    largest = Math.Max(largest, n)
                Next
                Dim width As Integer = GraphWidth \ Math.Max(numbers.Count, 1)
                For i As Integer = 0 To numbers.Count - 1
                    Dim height As Integer = If(largest > 0 And numbers(i) > 0, CInt(numbers(i) / largest * (GraphHeight - 10)), 0)
                    g.FillRectangle(Brushes.SteelBlue, i * width + 2, GraphHeight - height, Math.Max(width - 4, 1), height)
                Next
            End Using
            Return bmp
        End Function

        Public Function GraphToFile(ByVal file As String, ByVal mimeType As String) As Boolean
            Engine.ResetError()
            Using bmp As Bitmap = Graph()
                Return CAPicture.Encode(Engine, bmp, file, Nothing, mimeType)
            End Using
        End Function

        Public Function GraphToStream(ByVal stream As Object, ByVal mimeType As String) As Boolean
            Engine.ResetError()
            Using bmp As Bitmap = Graph()
                Return CAPicture.Encode(Engine, bmp, Nothing, stream, mimeType)
            End Using
        End Function
    End Class
End Namespace
