Imports AdeTest

''' <summary>
''' Each test drives the form through its buttons and text boxes, then checks both the tree nodes it
''' builds and the engine's own properties, so the form is tested against the engine state it should
''' reflect.
''' </summary>
Public Class EngineTests
    Inherits FormTest

    <Fact>
    Public Sub MainOpensTheWindow()
        Dim title As String = Nothing
        ' Main is called after the timer starts, so the tick can only arrive once Main is pumping
        ' messages; the handler stops the timer first so it runs once, records the title of the
        ' most recently opened form and closes it, which lets Main return and the assert run.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   Dim main As Form = Application.OpenForms.Cast(Of Form)().Last()
                                   title = main.Text
                                   main.Close()
                               End Sub
        timer.Start()
        AdeTestForm.Main()
        Assert.Equal("ADE Test", title)
    End Sub

    <Fact>
    Public Sub NewADEEngineIsRefusedByTheLicence()
        ' Exactly one message is expected, the licence refusal, and the tree keeps its single
        ' engine node, so a refused engine adds no node.
        Dim messages As List(Of String) = MessagesDuring(Sub() Form.NewADE_CAEngine.PerformClick())
        Assert.Equal({"Could not create a CAEngine because: No engine licence can be had here."}, messages)
        Assert.Equal(1, Form.ObjectTreeView.Nodes.Count)
        ' The False argument gives the "(out of process)" caption checked below; the panel label
        ' carries the same instance number, followed by a colon.
        Dim outOfProcess As New CAEngineTreeNode(New ADEW.CAEngine, False, Form)
        Form.ObjectTreeView.Nodes.Add(outOfProcess)
        SelectNode(outOfProcess)
        Assert.Equal("CAEngine " & outOfProcess.instNum & " (out of process)", Selected.Text)
        Assert.Equal("CAEngine " & outOfProcess.instNum & ":", Form.Label2.Text)
    End Sub

    <Fact>
    Public Sub NewADEWEngineAsksFirstThenIsRefused()
        Assert.Equal("CAEngine " & EngineNode.instNum & " (in process)", EngineNode.Text)
        ' The click warns first that an in-process engine already exists, then reports the
        ' failure; the node count stays at one, so neither message leaves a node behind.
        Dim messages As List(Of String) = MessagesDuring(Sub() Form.NewADEWButton.PerformClick())
        Assert.Equal(2, messages.Count)
        Assert.StartsWith("An in-process instance of ADEW.CAEngine already exists.", messages(0))
        Assert.StartsWith("Could not create a CAEngine because: ", messages(1))
        Assert.Equal(1, Form.ObjectTreeView.Nodes.Count)
    End Sub

    <Fact>
    Public Sub EnginePanelShowsTheEngineAndLeavesItsLimits()
        Engine.DefaultEvaluationTimeLimit = 2500
        Engine.MaxMemoryLimit = 300
        Engine.SendCommand("6 / 3")
        ' The limits are set on the engine, not through the boxes, so deselecting and reselecting
        ' the engine node is what makes the panel read them again.
        SelectNode(Nothing)
        SelectNode(EngineNode)
        Assert.True(Form.CAEnginePanel.Visible)
        Assert.Equal("0", Form.ErrorCodeBox.Text)
        Assert.Equal("2", Form.OutputBufferBox.Text)
        Assert.Equal("6 / 3", Form.CommandBox.Text)
        Assert.Equal("Untitled", Form.CurrentModuleBox.Text)
        Assert.False(Form.PhotoCheck.Checked)
        Assert.Equal(2500D, Form.DefaultEvaluationTimeLimitBox.Value)
        Assert.Equal(300D, Form.MaxMemoryLimitBox.Value)
        ' The engine still holds 2500 after the panel has loaded, so filling the boxes did not
        ' write a different value back.
        Assert.Equal(2500, Engine.DefaultEvaluationTimeLimit)
        ' The return-value box stays hidden until a method has run through the panel.
        Assert.False(Form.MethodRetValBox.Visible)
        Assert.Equal("True", RunMethod("CreateModel", "Budget"))
        Assert.True(Form.MethodRetValBox.Visible)
        Assert.Equal("True", Form.MethodRetValBox.Text)
    End Sub

    <Fact>
    Public Sub SendAndEnterRunTheTypedCommand()
        Form.CommandBox.Text = "2 * (3 + 4)"
        Form.SendButton.PerformClick()
        Assert.Equal("14", Form.OutputBufferBox.Text)
        Assert.Equal("0", Form.ErrorCodeBox.Text)
        Form.CommandBox.Text = "1 + 'a'"
        ' OnKeyPress is protected, so it is invoked by reflection to simulate Enter (character 13)
        ' in the command box.
        Dim onKeyPress As Reflection.MethodInfo = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        onKeyPress.Invoke(Form.CommandBox, {New KeyPressEventArgs(ChrW(13))})
        ' Adding text to a number fails in the evaluator's Combine, so the output is cleared and
        ' the error code is no longer 0.
        Assert.Equal("", Form.OutputBufferBox.Text)
        Assert.NotEqual("0", Form.ErrorCodeBox.Text)
    End Sub

    <Fact>
    Public Sub SetCurrentModuleTakesOnlyAModule()
        RunMethod("CreateObject", "Sub1", "Module")
        RunMethod("CreateObject", "X", "Variable")
        SelectNode(EngineNode)
        Form.CurrentModuleBox.Text = "Sub1"
        Form.SetCurrentModule.PerformClick()
        Assert.Equal("Sub1", Engine.CurrentModule.Name)
        ' X is a variable, so the panel refuses it, puts the current module's name back in the box
        ' and leaves the error set.
        Form.CurrentModuleBox.Text = "X"
        Form.SetCurrentModule.PerformClick()
        Assert.Equal("Sub1", Form.CurrentModuleBox.Text)
        Assert.NotEqual("0", Form.ErrorCodeBox.Text)
    End Sub

    <Fact>
    Public Sub PhotoLogOpensClosesAndOpensAgain()
        Form.PhotoCheck.Checked = True
        Assert.True(Engine.Photo)
        Form.CommandBox.Text = "1 + 2"
        Form.SendButton.PerformClick()
        Form.ViewLogButton.PerformClick()
        Dim log As LogForm = EngineNode.m_logWnd
        Assert.True(log.Visible)
        ' The first command was sent before the log window opened and still appears in it; the
        ' second appears without reopening, so the open window follows the log as it grows.
        Assert.Contains("1 + 2", log.LogBox.Text)
        Form.CommandBox.Text = "3 * 4"
        Form.SendButton.PerformClick()
        Assert.Contains("3 * 4", log.LogBox.Text)
        log.Close()
        ' Closing the log clears the node's reference, and the next click opens a new window that
        ' still shows the earlier command.
        Assert.Null(EngineNode.m_logWnd)
        Form.ViewLogButton.PerformClick()
        Assert.NotSame(log, EngineNode.m_logWnd)
        Assert.Contains("3 * 4", EngineNode.m_logWnd.LogBox.Text)
        ' This log window is closed before the test ends so that no open window carries over into
        ' other tests.
        EngineNode.m_logWnd.Close()
    End Sub

    <Fact>
    Public Sub ModelIsSavedClosedAndOpened()
        Dim file As String = Path.Combine(Folder, "budget.txt")
        RunMethod("CreateModel", "Budget")
        NewObject("X", "Variable", "1 + 2")
        RunMethod("SaveModel", file)
        RunMethod("CloseModel")
        Assert.Equal("Untitled", Form.CurrentModuleBox.Text)
        Assert.Equal("Nothing", RunMethod("GetObjectByName", "X"))
        Assert.Equal("True", RunMethod("OpenModel", file))
        Assert.Equal("Budget", Form.CurrentModuleBox.Text)
        ' This lookup makes X the object that RunObjMethod acts on; a result of 3 shows the
        ' definition 1 + 2 came back from the file.
        RunMethod("GetObjectByName", "X")
        Assert.Equal("3", RunObjMethod("Result"))
        Assert.Equal("False", RunMethod("OpenModel", Path.Combine(Folder, "missing.txt")))
        Assert.NotEqual("0", Form.ErrorCodeBox.Text)
    End Sub

    <Fact>
    Public Sub AddModuleMergesOnlyWhenAsked()
        Dim file As String = Path.Combine(Folder, "part.txt")
        RunMethod("CreateObject", "Part", "Module")
        RunMethod("CreateObject", "Y", "Variable")
        Engine.CurrentModule = Engine.GetObjectByName("Part")
        NewObject("Z", "Variable", "5")
        Dim z As TreeNode = Selected
        Assert.Equal("True", RunMethod("SaveModuleFile", "Part", file))
        ' The method call above changed the selection, so Z is selected again before its
        ' definition is changed to 6, which makes it differ from the saved file.
        SelectNode(z)
        RunObjMethod("SetAttribute", "Definition", "6")
        ' With False, AddModule refuses a module that is already loaded and Z keeps 6; with True
        ' the file replaces it and Z is 5 again, while Y, created before Part became current, is
        ' still found.
        Assert.Equal("False", RunMethod("AddModule", file, "False"))
        Assert.Equal("6", CStr(Engine.GetObjectByName("Z").Result()))
        Assert.Equal("True", RunMethod("AddModule", file, "True"))
        Assert.Equal("5", CStr(Engine.GetObjectByName("Z").Result()))
        Assert.NotNull(Engine.GetObjectByName("Y"))
    End Sub

    <Fact>
    Public Sub ReadScriptSendsEachLine()
        Dim file As String = Path.Combine(Folder, "script.txt")
        System.IO.File.WriteAllLines(file, {"1 + 1", "", "2 * 5"})
        RunMethod("ReadScript", file)
        ' The blank middle line gives no output, so three lines in the file yield two outputs.
        Assert.Equal({"2", "10"}, Form.OutputBufferBox.Lines)
    End Sub

    <Fact>
    Public Sub ObjectsAreCreatedFoundAndDeleted()
        Assert.Equal("CAObject[X]", RunMethod("CreateObject", "X", "Variable"))
        Assert.Equal("CAObject[X]", Selected.Text)
        ' The lookup of names ignores case, so "x" collides with X and the create returns Nothing.
        Assert.Equal("Nothing", RunMethod("CreateObject", "x", "Chance"))
        Assert.Equal("CAObject[X]", RunMethod("GetObjectByName", "X"))
        Assert.Equal(2, EngineNode.Nodes.Count)
        ' Deleting X empties the engine node, here of two nodes even though X is the only object
        ' created.
        Assert.Equal("True", RunMethod("DeleteObject", "X"))
        Assert.Equal(0, EngineNode.Nodes.Count)
        Assert.Equal("Nothing", RunMethod("GetObjectByName", "X"))
        Assert.NotEqual("0", Form.ErrorCodeBox.Text)
        RunMethod("ResetError")
        Assert.Equal("0", Form.ErrorCodeBox.Text)
    End Sub

    <Fact>
    Public Sub LimitBoxesReachTheEngine()
        Form.DefaultEvaluationTimeLimitBox.Value = 1500
        Form.MaxMemoryLimitBox.Value = 4000
        Assert.Equal(1500, Engine.DefaultEvaluationTimeLimit)
        Assert.Equal(4000, Engine.MaxMemoryLimit)
        RunMethod("CreateObject", "X", "Variable")
        ' A newly created object's time-limit box shows 1500, the default set through the engine
        ' panel.
        Assert.Equal(1500D, Form.EvaluationTimeLimitBox.Value)
    End Sub

    <Fact>
    Public Sub DefaultRenderingStylesGetOneNodeEach()
        Form.DefaultRenderingStyleButton.PerformClick()
        Dim results As TreeNode = Selected
        Assert.Equal("Default RenderingStyle for results:", results.Text)
        Assert.True(Form.CARenderingStylePanel.Visible)
        SelectNode(EngineNode)
        Form.DefaultDefTabRenderingStyleButton.PerformClick()
        Assert.Equal("Default RenderingStyle for DefTables:", Selected.Text)
        SelectNode(EngineNode)
        Form.DefaultRenderingStyleButton.PerformClick()
        ' A second click on the results style button selects the node it made before instead of
        ' adding one, so each default style has exactly one node.
        Assert.Same(results, Selected)
        Assert.Equal(2, EngineNode.Nodes.Count)
    End Sub

    <Fact>
    Public Sub ReleaseRemovesTheNodeAndItsChildren()
        Dim table As CATableTreeNode = NewTable()
        SelectRow(0)
        Form.GetIndexObjectButton.PerformClick()
        ' Releasing the index removes its node from the table, and releasing the rendering style
        ' below does the same for its node.
        Form.IndexRelease.PerformClick()
        Assert.Equal(0, table.Nodes.Count)
        SelectNode(table)
        Form.RenderingStyleButton.PerformClick()
        Form.ReleaseRSButton.PerformClick()
        Assert.Equal(0, table.Nodes.Count)
        SelectNode(table)
        Form.GetIndexObjectButton.PerformClick()
        Dim index As CAIndexTreeNode = CType(Selected, CAIndexTreeNode)
        SelectNode(table)
        Form.RenderingStyleButton.PerformClick()
        Dim style As CARenderingStyleTreeNode = CType(Selected, CARenderingStyleTreeNode)
        SelectNode(table)
        ' Releasing the table clears the engine references held by both child nodes created just
        ' before.
        Form.TableReleaseButton.PerformClick()
        Assert.Null(index.m_indObj)
        Assert.Null(style.m_rsObj)
        ' The third node under the engine is the object the table came from; it has no children
        ' once the table is released.
        Dim obj As TreeNode = EngineNode.Nodes(2)
        Assert.Equal(0, obj.Nodes.Count)
        SelectNode(obj)
        Form.ReleaseObjButton.PerformClick()
        ' The object nodes are collected before the engine is released, because that release takes
        ' every node out of the tree.
        Dim objects As List(Of CAObjectTreeNode) = EngineNode.Nodes.Cast(Of CAObjectTreeNode)().ToList()
        Assert.Equal(2, objects.Count)
        SelectNode(EngineNode)
        Form.ReleaseButton.PerformClick()
        Assert.Equal(0, Form.ObjectTreeView.Nodes.Count)
        Assert.Null(EngineNode.m_ade)
        Assert.All(objects, Sub(node) Assert.Null(node.m_obj))
    End Sub
End Class
