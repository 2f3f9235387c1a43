' Stand-in for the engine's ADEW.CAEngine COM class: a model of named objects in modules, kept in
' memory, with model and module files in the stand-in's own plain text format.
Imports System.IO

Namespace ADEW
    Partial Public Class CAEngine
        Friend Shared ReadOnly ClassTypes() As String = {"Decision", "Variable", "Chance", "Constant", "Index", "Module", "Objective", "Determ", "Alias", "Formnode"}

        Private m_objects As New List(Of CAObject)
        Private m_top As CAObject
        Private m_currentModule As CAObject
        Private m_errorCode As Integer
        Private m_errorText As String = ""
        Private m_outputBuffer As String = ""
        Private m_command As String = ""
        Private m_log As String = ""
        Private m_photo As Boolean
        Private m_defaultEvaluationTimeLimit As Integer
        Private m_maxMemoryLimit As Integer
        Private m_defaultRenderingStyle As New CARenderingStyle
        Private m_defaultDefTableRenderingStyle As New CARenderingStyle
        Private m_monitoredProcess As Integer
        Private m_callbackObject As Object

        Public Sub New()
            NewModel("Untitled")
        End Sub

        Private Sub NewModel(ByVal topName As String)
            m_objects.Clear()
            m_top = New CAObject(Me, topName, "Module", Nothing)
            m_objects.Add(m_top)
            m_currentModule = m_top
        End Sub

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

        Public Sub ResetError()
            m_errorCode = 0
            m_errorText = ""
        End Sub

        Friend Sub SetError(ByVal code As Integer, ByVal text As String)
            m_errorCode = code
            m_errorText = text
        End Sub

        Public ReadOnly Property OutputBuffer() As String
            Get
                Return m_outputBuffer
            End Get
        End Property

        Public ReadOnly Property Command() As String
            Get
                Return m_command
            End Get
        End Property

        Public ReadOnly Property Log() As String
            Get
                Return m_log
            End Get
        End Property

        Public Property Photo() As Boolean
            Get
                Return m_photo
            End Get
            Set(ByVal value As Boolean)
                m_photo = value
            End Set
        End Property

        ''' <summary>
        ''' In this stub the limit is only stored and copied into each new object's
        ''' MethodEvaluationTimeLimit, and no evaluation is ever stopped by it, unlike the engine's
        ''' class, which aborts an evaluation that runs past its time limit.
        ''' </summary>
        Public Property DefaultEvaluationTimeLimit() As Integer
            Get
                Return m_defaultEvaluationTimeLimit
            End Get
            Set(ByVal value As Integer)
                m_defaultEvaluationTimeLimit = value
            End Set
        End Property

        ''' <summary>
        ''' Here a value in range is only stored and nothing limits memory use, unlike the engine's
        ''' class, which enforces this limit on its own memory.
        ''' </summary>
        Public Property MaxMemoryLimit() As Integer
            Get
                Return m_maxMemoryLimit
            End Get
            Set(ByVal value As Integer)
                ResetError()
                If value < 0 Or value > 2000000000 Then
                    SetError(2, "MaxMemoryLimit must be from 0 to 2,000,000,000 MB.")
                Else
                    m_maxMemoryLimit = value
                End If
            End Set
        End Property

        Public ReadOnly Property DefaultRenderingStyle() As CARenderingStyle
            Get
                Return m_defaultRenderingStyle
            End Get
        End Property

        Public ReadOnly Property DefaultDefTableRenderingStyle() As CARenderingStyle
            Get
                Return m_defaultDefTableRenderingStyle
            End Get
        End Property

        ''' <summary>
        ''' The id is only stored in this stub and nothing watches that process, unlike the engine's
        ''' class, which shuts itself down once the monitored process ends.
        ''' </summary>
        Public Sub MonitorProcess(ByVal pid As Integer)
            m_monitoredProcess = pid
        End Sub

        ''' <summary>
        ''' Here the object is only kept and no method on it is ever called, unlike the engine's
        ''' class, which calls back into the registered object while it works.
        ''' </summary>
        Public Sub SetCallbackObject(ByVal obj As Object)
            m_callbackObject = obj
        End Sub

        Public Property CurrentModule() As CAObject
            Get
                Return m_currentModule
            End Get
            Set(ByVal value As CAObject)
                ResetError()
                If value Is Nothing OrElse value.ClassType <> "Module" OrElse Not m_objects.Contains(value) Then
                    SetError(3, "CurrentModule must be a module of this model.")
                Else
                    m_currentModule = value
                End If
            End Set
        End Property

        Friend Function Find(ByVal name As String) As CAObject
            For Each obj As CAObject In m_objects
                If String.Equals(obj.Name, name, StringComparison.OrdinalIgnoreCase) Then Return obj
            Next
            Return Nothing
        End Function

        Friend Shared Function IsIdentifier(ByVal name As String) As Boolean
            If name Is Nothing OrElse name = "" OrElse Not Char.IsLetter(name(0)) Then Return False
            For Each c As Char In name
                If Not (Char.IsLetterOrDigit(c) Or c = "_"c) Then Return False
            Next
            Return True
        End Function

        ''' <summary>
        ''' True when name is an identifier that no object but self holds; else sets the error.
        ''' </summary>
        Friend Function CheckName(ByVal name As String, ByVal self As CAObject) As Boolean
            If Not IsIdentifier(name) Then
                SetError(4, "'" & name & "' is not a valid name: a letter, then letters, digits or _.")
                Return False
            End If
            Dim other As CAObject = Find(name)
            If other IsNot Nothing And other IsNot self Then
                SetError(5, "The name " & name & " is already taken.")
                Return False
            End If
            Return True
        End Function

        ''' <summary>
        ''' The class as the engine spells it, or Nothing with the error set.
        ''' </summary>
        Friend Function FindClass(ByVal classType As String) As String
            For Each c As String In ClassTypes
                If String.Equals(c, classType, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            SetError(6, "Unknown class " & classType & ".")
            Return Nothing
        End Function

        Public Function CreateObject(ByVal name As String, ByVal classType As String) As CAObject
            ResetError()
            If Not CheckName(name, Nothing) Then Return Nothing
            Dim cls As String = FindClass(classType)
            If cls Is Nothing Then Return Nothing
            Dim obj As New CAObject(Me, name, cls, m_currentModule)
            m_objects.Add(obj)
            Return obj
        End Function

        Public Function GetObjectByName(ByVal name As String) As CAObject
            ResetError()
            Dim obj As CAObject = Find(name)
            If obj Is Nothing Then SetError(7, "There is no object named " & name & ".")
            Return obj
        End Function

        ''' <summary>
        ''' The object and, for a module, everything in it, in model order.
        ''' </summary>
        Private Function WithContents(ByVal obj As CAObject) As List(Of CAObject)
            Dim found As New List(Of CAObject)
            For Each o As CAObject In m_objects
                Dim m As CAObject = o
                While m IsNot Nothing And m IsNot obj
                    m = m.m_module
                End While
                If m IsNot Nothing Then found.Add(o)
            Next
            Return found
        End Function

        Private Sub Remove(ByVal obj As CAObject)
            For Each o As CAObject In WithContents(obj)
                m_objects.Remove(o)
            Next
            If Not m_objects.Contains(m_currentModule) Then m_currentModule = m_top
        End Sub

        Public Function DeleteObject(ByVal obj As CAObject) As Boolean
            ResetError()
            If obj Is Nothing OrElse Not m_objects.Contains(obj) Then
                SetError(7, "That object is not in the model.")
                Return False
            End If
            If obj Is m_top Then
                SetError(8, "The top module can't be deleted.")
                Return False
            End If
            Remove(obj)
            Return True
        End Function

        Public Function CreateModel(ByVal name As String) As Boolean
            ResetError()
            If Not CheckName(name, m_top) Then Return False
            NewModel(name)
            Return True
        End Function

        Public Sub CloseModel()
            ResetError()
            NewModel("Untitled")
        End Sub

        Public Function SaveModel(ByVal file As String) As Boolean
            ResetError()
            Return WriteObjects(file, m_objects)
        End Function

        Public Function SaveModuleFile(ByVal moduleName As String, ByVal file As String) As Boolean
            ResetError()
            Dim m As CAObject = Find(moduleName)
            If m Is Nothing OrElse m.ClassType <> "Module" Then
                SetError(3, "There is no module named " & moduleName & ".")
                Return False
            End If
            Return WriteObjects(file, WithContents(m))
        End Function

        Public Function OpenModel(ByVal file As String) As Boolean
            ResetError()
            Dim moduleNames As New Dictionary(Of CAObject, String)
            Dim objs As List(Of CAObject) = ReadObjects(file, moduleNames)
            If objs Is Nothing Then Return False
            If objs(0).ClassType <> "Module" Or moduleNames.ContainsKey(objs(0)) Then
                SetError(10, file & " does not begin with the model's top module.")
                Return False
            End If
            If Not LinkModules(objs, moduleNames, Nothing, file) Then Return False
            m_objects = objs
            m_top = objs(0)
            m_currentModule = m_top
            Return True
        End Function

        ''' <summary>
        ''' Reads a module file into the current module. A name already in the model is replaced
        ''' when merge is True; else nothing is added.
        ''' </summary>
        Public Function AddModule(ByVal file As String, ByVal merge As Boolean) As Boolean
            ResetError()
            Dim moduleNames As New Dictionary(Of CAObject, String)
            Dim objs As List(Of CAObject) = ReadObjects(file, moduleNames)
            If objs Is Nothing Then Return False
            Dim taken As New List(Of CAObject)
            For Each obj As CAObject In objs
                Dim existing As CAObject = Find(obj.Name)
                If existing Is m_top Or (existing IsNot Nothing And Not merge) Then
                    SetError(5, "The name " & obj.Name & " is already taken.")
                    Return False
                End If
                If existing IsNot Nothing Then taken.Add(existing)
            Next
            For Each existing As CAObject In taken
                Remove(existing)
            Next
            If Not LinkModules(objs, moduleNames, m_currentModule, file) Then Return False
            m_objects.AddRange(objs)
            Return True
        End Function

        ''' <summary>
        ''' Sets each object's module from its Module line; an object without one, or whose module
        ''' is not in the file, goes into outside (Nothing: the file is malformed).
        ''' </summary>
        Private Function LinkModules(ByVal objs As List(Of CAObject), ByVal moduleNames As Dictionary(Of CAObject, String), ByVal outside As CAObject, ByVal file As String) As Boolean
            For Each obj As CAObject In objs
                Dim m As CAObject = outside
                If moduleNames.ContainsKey(obj) Then
                    For Each o As CAObject In objs
                        If o.ClassType = "Module" AndAlso String.Equals(o.Name, moduleNames(obj), StringComparison.OrdinalIgnoreCase) Then m = o
                    Next
                End If
                If m Is Nothing And obj IsNot objs(0) Then
                    SetError(10, file & ": the module of " & obj.Name & " is not in the file.")
                    Return False
                End If
                obj.m_module = m
            Next
            Return True
        End Function

        Private Function WriteObjects(ByVal file As String, ByVal objs As List(Of CAObject)) As Boolean
            Dim text As New System.Text.StringBuilder
            For Each obj As CAObject In objs
                text.AppendLine(obj.ClassType & " " & obj.Name)
                If obj.m_module IsNot Nothing Then text.AppendLine("Module: " & obj.m_module.Name)
                For Each attr As KeyValuePair(Of String, String) In obj.m_attributes
                    text.AppendLine(attr.Key & ": " & attr.Value)
                Next
                text.AppendLine()
            Next
            Try
                System.IO.File.WriteAllText(file, text.ToString())
                Return True
            Catch ex As Exception
                SetError(9, "Could not write " & file & ": " & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The objects of a file, not yet in the model, with their Module lines in moduleNames;
        ''' Nothing with the error set when the file is missing or malformed.
        ''' </summary>
        Private Function ReadObjects(ByVal file As String, ByVal moduleNames As Dictionary(Of CAObject, String)) As List(Of CAObject)
            Dim lines() As String
            Try
                lines = System.IO.File.ReadAllLines(file)
            Catch ex As Exception
                SetError(9, "Could not read " & file & ": " & ex.Message)
                Return Nothing
            End Try
            Dim objs As New List(Of CAObject)
            Dim current As CAObject = Nothing
            For n As Integer = 0 To lines.Length - 1
                Dim line As String = lines(n).Trim()
                If line = "" Then
                    current = Nothing
                    Continue For
                End If
                Dim bad As Boolean
                If current Is Nothing Then
                    Dim parts() As String = line.Split(" "c)
                    Dim cls As String = Nothing
                    bad = parts.Length <> 2 OrElse Not IsIdentifier(parts(1))
                    If Not bad Then
                        cls = FindClass(parts(0))
                        bad = cls Is Nothing
                        For Each o As CAObject In objs
                            bad = bad Or String.Equals(o.Name, parts(1), StringComparison.OrdinalIgnoreCase)
                        Next
                    End If
                    If Not bad Then
                        current = New CAObject(Me, parts(1), cls, Nothing)
                        objs.Add(current)
                    End If
                Else
                    Dim colon As Integer = line.IndexOf(":"c)
                    bad = colon < 1
                    If Not bad Then
                        Dim key As String = line.Substring(0, colon).Trim()
                        Dim value As String = line.Substring(colon + 1).Trim()
                        If key = "Module" Then
                            moduleNames(current) = value
                        Else
                            current.m_attributes(key) = value
                        End If
                    End If
                End If
                If bad Then
                    SetError(10, file & " line " & (n + 1) & " is malformed: " & line)
                    Return Nothing
                End If
            Next
            If objs.Count = 0 Then
                SetError(10, file & " holds no objects.")
                Return Nothing
            End If
            Return objs
        End Function

        ''' <summary>
        ''' Evaluates cmd; OutputBuffer holds the value as text, or is empty with the error set.
        ''' </summary>
        Public Sub SendCommand(ByVal cmd As String)
            ResetError()
            m_command = cmd
            If m_photo Then m_log &= cmd & vbCrLf
            Try
                m_outputBuffer = ValueText(Eval(Parser.Parse(cmd), ""))
            Catch ex As EvalException
                m_outputBuffer = ""
                SetError(11, ex.Message)
            End Try
        End Sub

        Public Sub ReadScript(ByVal file As String)
            ResetError()
            Dim lines() As String
            Try
                lines = System.IO.File.ReadAllLines(file)
            Catch ex As Exception
                SetError(9, "Could not read " & file & ": " & ex.Message)
                Return
            End Try
            Dim output As New List(Of String)
            For Each line As String In lines
                If line.Trim() <> "" Then
                    SendCommand(line)
                    output.Add(m_outputBuffer)
                End If
            Next
            m_outputBuffer = String.Join(vbCrLf, output)
        End Sub
    End Class
End Namespace
