' Stand-in for the engine's expression language: numbers, quoted text, object names, lists
' [a, b], edit tables Table(I, J)(cells), + - * / with parentheses and unary minus.
Imports System.Globalization

Namespace ADEW
    Friend Class EvalException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    ''' <summary>
    ''' One node of a parsed expression. Kind is Number, Text, Name, List, Table, Negate or one of
    ''' the operators + - * /.
    ''' </summary>
    Friend Class Expr
        Public Kind As String
        Public Value As Object
        Public Names As New List(Of String)
        Public Items As New List(Of Expr)

        Public Sub New(ByVal kind As String, ByVal value As Object)
            Me.Kind = kind
            Me.Value = value
        End Sub
    End Class

    Friend Class Parser
        Private m_text As String
        Private m_pos As Integer

        Public Shared Function Parse(ByVal text As String) As Expr
            Dim p As New Parser
            p.m_text = text
            Dim e As Expr = p.ParseSum()
            If p.Peek() <> "" Then Throw New EvalException("Unexpected '" & text.Substring(p.m_pos) & "' in " & text)
            Return e
        End Function

        ' The next character past blanks, or "" at the end.
        Private Function Peek() As String
            While m_pos < m_text.Length AndAlso Char.IsWhiteSpace(m_text(m_pos))
                m_pos += 1
            End While
            If m_pos < m_text.Length Then Return m_text(m_pos)
            Return ""
        End Function

        Private Function Accept(ByVal c As String) As Boolean
            If Peek() <> c Then Return False
            m_pos += 1
            Return True
        End Function

        Private Sub Expect(ByVal c As String)
            If Not Accept(c) Then Throw New EvalException("Expected '" & c & "' at position " & (m_pos + 1) & " of " & m_text)
        End Sub

        Private Function ParseSum() As Expr
            Return ParseOperators("+-", AddressOf ParseProduct)
        End Function

        Private Function ParseProduct() As Expr
            Return ParseOperators("*/", AddressOf ParseUnary)
        End Function

        ' operand, then any number of (one of ops, operand), grouped from the left.
        Private Function ParseOperators(ByVal ops As String, ByVal operand As Func(Of Expr)) As Expr
            Dim e As Expr = operand()
            While Peek() <> "" AndAlso ops.Contains(Peek())
                Dim op As New Expr(m_text(m_pos), Nothing)
                m_pos += 1
                op.Items.Add(e)
                op.Items.Add(operand())
                e = op
            End While
            Return e
        End Function

        Private Function ParseUnary() As Expr
            If Accept("-") Then
                Dim e As New Expr("Negate", Nothing)
                e.Items.Add(ParseUnary())
                Return e
            End If
            Return ParsePrimary()
        End Function

        Private Function ParseList(ByVal e As Expr, ByVal closing As String) As Expr
            Do
                e.Items.Add(ParseSum())
            Loop While Accept(",")
            Expect(closing)
            Return e
        End Function

        Private Function ParsePrimary() As Expr
            Dim c As String = Peek()
            Dim start As Integer = m_pos
            If c = "" Then Throw New EvalException("Unexpected end of " & m_text)
            If Char.IsDigit(c(0)) Or c = "." Then
                While m_pos < m_text.Length AndAlso (Char.IsDigit(m_text(m_pos)) Or m_text(m_pos) = "."c)
                    m_pos += 1
                End While
                If m_pos < m_text.Length AndAlso Char.ToLower(m_text(m_pos)) = "e"c Then
                    m_pos += 1
                    If m_pos < m_text.Length AndAlso (m_text(m_pos) = "+"c Or m_text(m_pos) = "-"c) Then m_pos += 1
                    While m_pos < m_text.Length AndAlso Char.IsDigit(m_text(m_pos))
                        m_pos += 1
                    End While
                End If
                Dim d As Double
                If Not Double.TryParse(m_text.Substring(start, m_pos - start), NumberStyles.Float, CultureInfo.InvariantCulture, d) Then
                    Throw New EvalException("Bad number " & m_text.Substring(start, m_pos - start))
                End If
                Return New Expr("Number", d)
            End If
            If c = "'" Or c = """" Then
                Dim close As Integer = m_text.IndexOf(c, m_pos + 1)
                If close < 0 Then Throw New EvalException("Unterminated text in " & m_text)
                m_pos = close + 1
                Return New Expr("Text", m_text.Substring(start + 1, close - start - 1))
            End If
            If Accept("(") Then
                Dim e As Expr = ParseSum()
                Expect(")")
                Return e
            End If
            If Accept("[") Then Return ParseList(New Expr("List", Nothing), "]")
            Dim name As String = ParseName()
            If String.Equals(name, "Table", StringComparison.OrdinalIgnoreCase) AndAlso Accept("(") Then
                Dim t As New Expr("Table", Nothing)
                Do
                    t.Names.Add(ParseName())
                Loop While Accept(",")
                Expect(")")
                Expect("(")
                Return ParseList(t, ")")
            End If
            Return New Expr("Name", name)
        End Function

        Private Function ParseName() As String
            Dim c As String = Peek()
            Dim start As Integer = m_pos
            If c = "" OrElse Not Char.IsLetter(c(0)) Then
                Throw New EvalException("Unexpected '" & m_text.Substring(m_pos) & "' in " & m_text)
            End If
            While m_pos < m_text.Length AndAlso (Char.IsLetterOrDigit(m_text(m_pos)) Or m_text(m_pos) = "_"c)
                m_pos += 1
            End While
            Return m_text.Substring(start, m_pos - start)
        End Function
    End Class

    ''' <summary>
    ''' One dimension of an array: the index's name and its labels.
    ''' </summary>
    Friend Class TableDim
        Public Name As String
        Public Labels() As Object

        Public Sub New(ByVal name As String, ByVal labels() As Object)
            Me.Name = name
            Me.Labels = labels
        End Sub
    End Class

    ''' <summary>
    ''' An array value: its dimensions and its cells, the last dimension varying fastest. With no
    ''' dimensions it holds one cell, an atom.
    ''' </summary>
    Friend Class TableValue
        Public Dims As New List(Of TableDim)
        Public Cells() As Object

        Public Shared Function FromValue(ByVal v As Object) As TableValue
            If TypeOf v Is TableValue Then Return CType(v, TableValue)
            Dim t As New TableValue
            t.Cells = New Object() {v}
            Return t
        End Function

        Public Function SameIndexes(ByVal other As TableValue) As Boolean
            If Dims.Count <> other.Dims.Count Then Return False
            For d As Integer = 0 To Dims.Count - 1
                If Not String.Equals(Dims(d).Name, other.Dims(d).Name, StringComparison.OrdinalIgnoreCase) Then Return False
                If Dims(d).Labels.Length <> other.Dims(d).Labels.Length Then Return False
            Next
            Return True
        End Function
    End Class

    Partial Public Class CAEngine
        Private m_evaluating As New List(Of CAObject)

        ''' <summary>
        ''' The value of an object's definition; a list in it is indexed by the object's name.
        ''' </summary>
        Friend Function ValueOf(ByVal obj As CAObject) As Object
            If m_evaluating.Contains(obj) Then Throw New EvalException("The definition of " & obj.Name & " refers to itself.")
            Dim def As String = obj.Definition
            If def = "" Then Throw New EvalException(obj.Name & " has no definition.")
            m_evaluating.Add(obj)
            Try
                Return Eval(Parser.Parse(def), obj.Name)
            Finally
                m_evaluating.Remove(obj)
            End Try
        End Function

        Friend Function Eval(ByVal e As Expr, ByVal owner As String) As Object
            Select Case e.Kind
                Case "Number", "Text"
                    Return e.Value
                Case "Name"
                    Dim obj As CAObject = Find(CStr(e.Value))
                    If obj Is Nothing Then Throw New EvalException("Unknown name " & CStr(e.Value) & ".")
                    Return ValueOf(obj)
                Case "List"
                    Dim t As New TableValue
                    t.Cells = EvalCells(e, owner)
                    t.Dims.Add(New TableDim(owner, CType(t.Cells.Clone(), Object())))
                    Return t
                Case "Table"
                    Dim t As New TableValue
                    Dim count As Integer = 1
                    For Each name As String In e.Names
                        Dim index As CAObject = Find(name)
                        Dim v As TableValue = Nothing
                        If index IsNot Nothing AndAlso index.ClassType = "Index" Then v = TryCast(ValueOf(index), TableValue)
                        If v Is Nothing OrElse v.Dims.Count <> 1 Then Throw New EvalException(name & " is not an index defined by a list.")
                        t.Dims.Add(New TableDim(index.Name, v.Cells))
                        count *= v.Cells.Length
                    Next
                    If e.Items.Count <> count Then Throw New EvalException("The table of " & owner & " has " & e.Items.Count & " cells, its indexes " & count & ".")
                    t.Cells = EvalCells(e, owner)
                    Return t
                Case "Negate"
                    Return Combine("-", 0.0, Eval(e.Items(0), owner))
                Case Else
                    Return Combine(e.Kind, Eval(e.Items(0), owner), Eval(e.Items(1), owner))
            End Select
        End Function

        Private Function EvalCells(ByVal e As Expr, ByVal owner As String) As Object()
            Dim cells(e.Items.Count - 1) As Object
            For i As Integer = 0 To cells.Length - 1
                cells(i) = Eval(e.Items(i), owner)
                If TypeOf cells(i) Is TableValue Then Throw New EvalException("An element of a list or table must be a number or text.")
            Next
            Return cells
        End Function

        ''' <summary>
        ''' Arithmetic on numbers, cell by cell where one side or both are arrays.
        ''' </summary>
        Private Function Combine(ByVal op As String, ByVal a As Object, ByVal b As Object) As Object
            Dim ta As TableValue = TryCast(a, TableValue)
            Dim tb As TableValue = TryCast(b, TableValue)
            If ta IsNot Nothing Or tb IsNot Nothing Then
                If ta IsNot Nothing And tb IsNot Nothing AndAlso Not ta.SameIndexes(tb) Then
                    Throw New EvalException("Arrays over different indexes can't be combined.")
                End If
                Dim t As New TableValue
                t.Dims = If(ta, tb).Dims
                ReDim t.Cells(If(ta, tb).Cells.Length - 1)
                For i As Integer = 0 To t.Cells.Length - 1
                    t.Cells(i) = Combine(op, If(ta Is Nothing, a, ta.Cells(i)), If(tb Is Nothing, b, tb.Cells(i)))
                Next
                Return t
            End If
            If Not (TypeOf a Is Double And TypeOf b Is Double) Then
                Throw New EvalException("Arithmetic needs numbers: " & ValueText(a) & " " & op & " " & ValueText(b) & ".")
            End If
            Select Case op
                Case "+" : Return CDbl(a) + CDbl(b)
                Case "-" : Return CDbl(a) - CDbl(b)
                Case "*" : Return CDbl(a) * CDbl(b)
                Case Else : Return CDbl(a) / CDbl(b)
            End Select
        End Function

        ''' <summary>
        ''' A value as one line of text: an array as its cells in brackets.
        ''' </summary>
        Friend Shared Function ValueText(ByVal v As Object) As String
            If TypeOf v Is TableValue Then
                Dim parts As New List(Of String)
                For Each cell As Object In CType(v, TableValue).Cells
                    parts.Add(ValueText(cell))
                Next
                Return "[" & String.Join(", ", parts) & "]"
            End If
            Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Function
    End Class
End Namespace
