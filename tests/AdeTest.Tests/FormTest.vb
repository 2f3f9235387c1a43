Imports AdeTest

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test gets a shown main window with one in-process engine node, begun behind the licence
''' as the New ADEW.CAEngine button would, and a folder for its files.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Friend ReadOnly Form As New AdeTestForm
    Friend ReadOnly Engine As New ADEW.CAEngine
    Friend ReadOnly EngineNode As CAEngineTreeNode
    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())

    Protected Sub New()
        Directory.CreateDirectory(Folder)
        Form.Show()
        EngineNode = New CAEngineTreeNode(Engine, True, Form)
        Form.ObjectTreeView.Nodes.Add(EngineNode)
        Form.ObjectTreeView.SelectedNode = EngineNode
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Close()
        Form.Dispose()
        Directory.Delete(Folder, True)
    End Sub

    Protected ReadOnly Property Selected() As TreeNode
        Get
            Return Form.ObjectTreeView.SelectedNode
        End Get
    End Property

    Protected Sub SelectNode(ByVal node As TreeNode)
        Form.ObjectTreeView.SelectedNode = node
    End Sub

    ''' <summary>
    ''' Executes an engine method from the engine panel; returns the shown return value.
    ''' </summary>
    Protected Function RunMethod(ByVal method As String, Optional ByVal param1 As String = "", Optional ByVal param2 As String = "") As String
        SelectNode(EngineNode)
        Form.MethodBox.Text = method
        Form.param1box.Text = param1
        Form.param2box.Text = param2
        Form.param2ObjClass.Text = param2
        Form.Param2Boolean.Text = param2
        Form.ExecuteCAEngineMethod.PerformClick()
        Return EngineNode.m_lastReturnValue
    End Function

    ''' <summary>
    ''' Creates an object from the engine panel and sets its definition; the object's node stays
    ''' selected.
    ''' </summary>
    Friend Function NewObject(ByVal name As String, ByVal classType As String, ByVal definition As String) As CAObjectTreeNode
        RunMethod("CreateObject", name, classType)
        RunObjMethod("SetAttribute", "Definition", definition)
        Return CType(Selected, CAObjectTreeNode)
    End Function

    ''' <summary>
    ''' Executes a method of the selected object from its panel; returns the shown return value.
    ''' </summary>
    Protected Function RunObjMethod(ByVal method As String, Optional ByVal param1 As String = "", Optional ByVal param2 As String = "") As String
        Form.ObjMethodCombo.Text = method
        Form.ObjParam1Box.Text = param1
        Form.objParam1BoxList.Text = param1
        Form.ObjParam2Box.Text = param2
        Form.ObjExecute.PerformClick()
        Return Form.ObjResValBox.Text
    End Function

    ''' <summary>
    ''' A table node over the index I = ['a', 'b'] and J = [1, 2, 3]: the DefTable of T, or with
    ''' result True the ResultTable of R = T * 10.
    ''' </summary>
    Friend Function NewTable(Optional ByVal result As Boolean = False) As CATableTreeNode
        NewObject("I", "Index", "['a', 'b']")
        NewObject("J", "Index", "[1, 2, 3]")
        NewObject("T", "Variable", "Table(I, J)(1, 2, 3, 4, 5, 6)")
        If result Then
            NewObject("R", "Variable", "T * 10")
            RunObjMethod("ResultTable")
        Else
            RunObjMethod("DefTable")
        End If
        Return CType(Selected, CATableTreeNode)
    End Function

    ''' <summary>
    ''' Types the subscripts into the grid's Item column, one a row.
    ''' </summary>
    Protected Sub TypeSubscripts(ByVal ParamArray items() As String)
        For row As Integer = 0 To items.Length - 1
            Form.TableGrid.Item(row, 1) = items(row)
        Next
    End Sub

    ''' <summary>
    ''' Moves the grid's cursor to the index name of row, as a click there would.
    ''' </summary>
    Protected Sub SelectRow(ByVal row As Integer)
        Form.TableGrid.CurrentCell = New DataGridCell(row, 1)
        Form.TableGrid.CurrentCell = New DataGridCell(row, 0)
    End Sub

    ''' <summary>
    ''' Executes a method of the selected table with the typed subscripts; returns the value box.
    ''' </summary>
    Protected Function RunTableMethod(ByVal method As String, ByVal value As String, ByVal ParamArray subscripts() As String) As String
        TypeSubscripts(subscripts)
        Form.TableMethodCombo.Text = method
        Form.ValueBox.Text = value
        Form.TableExecuteButton.PerformClick()
        Return Form.ValueBox.Text
    End Function

    ''' <summary>
    ''' Runs action, closing each message box it shows; returns their texts.
    ''' </summary>
    Protected Function MessagesDuring(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If TypeOf box Is AdeTestForm Then Continue For
                                       texts.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                                       box.Close()
                                   Next
                               End Sub
        timer.Start()
        action()
        timer.Dispose()
        Return texts
    End Function
End Class
