Imports AdeTest

Public Class ObjectTests
    Inherits FormTest

    <Fact>
    Public Sub ObjectPanelShowsAndSetsTheObject()
        RunMethod("CreateObject", "X", "Variable")
        Dim node As CAObjectTreeNode = CType(Selected, CAObjectTreeNode)
        Assert.True(Form.CAObjectPanel.Visible)
        Assert.Equal("-1: Not defined or parsed", Form.DefinitionTypeBox.Text)
        Form.ClassTypeCombo.Text = "Chance"
        Assert.Equal("Chance", node.m_obj.ClassType)
        ' ResultType is a Short, so the assertion uses 3S; picking list entry 3 stores the value 3
        ' on the object without any button click.
        Form.ResultTypeCombo.SelectedIndex = 3
        Assert.Equal(3S, node.m_obj.ResultType)
        ' As with the class and result type combos, this control writes straight through to the
        ' engine object, which the next line reads back.
        Form.EvaluationTimeLimitBox.Value = 700
        Assert.Equal(700, node.m_obj.MethodEvaluationTimeLimit)
        Form.ObjectNameBox.Text = "Y"
        Form.RenameButton.PerformClick()
        Assert.Equal("Y", node.m_obj.Name)
        Assert.Equal("CAObject[Y]", node.Text)
        RunObjMethod("SetAttribute", "Definition", "['a', 'b']")
        ' Selecting the engine node and then the object again reloads the panel from the object,
        ' so the two boxes checked next show what the engine holds rather than what was typed.
        SelectNode(EngineNode)
        SelectNode(node)
        Assert.Equal("6: List of text", Form.DefinitionTypeBox.Text)
        ' The time limit box holds a Decimal, hence 700D.
        Assert.Equal(700D, Form.EvaluationTimeLimitBox.Value)
    End Sub

    <Fact>
    Public Sub AttributesAreSetAndGot()
        RunMethod("CreateObject", "X", "Variable")
        Assert.Equal("True", RunObjMethod("SetAttribute", "Title", "Sales"))
        Assert.Equal("Sales", RunObjMethod("GetAttribute", "Title"))
        ' An attribute that was never set is shown as «null», not as an empty string.
        Assert.Equal("«null»", RunObjMethod("GetAttribute", "Description"))
    End Sub

    <Fact>
    Public Sub ResultEvaluateAndResultTable()
        ' The definition (1 + 2) * 4 evaluates to 12, which Result shows.
        Dim node As CAObjectTreeNode = NewObject("X", "Variable", "(1 + 2) * 4")
        Assert.Equal("12", RunObjMethod("Result"))
        ' Evaluate selects a new table node named after the object; X / 3 gives 12 / 3 = 4, read
        ' back as the atomic value of a zero-dimensional table.
        RunObjMethod("Evaluate", "X / 3")
        Assert.Equal("CATable[X]", Selected.Text)
        Assert.Equal("4", RunTableMethod("AtomicValue", ""))
        SelectNode(node)
        RunObjMethod("ResultTable")
        Assert.Equal("0", Form.NumDimsBox.Text)
        Assert.Equal("R", Form.TableTypeBox.Text)
        ' A result table has type R, no dimensions for a scalar, and no Update button.
        Assert.False(Form.UpdateButton.Visible)
        ' The two children are the Evaluate table and the ResultTable table.
        Assert.Equal(2, node.Nodes.Count)
    End Sub

    <Fact>
    Public Sub CreateDefTableNeedsAnIndexOnEachLine()
        NewObject("I", "Index", "['a', 'b']")
        Dim node As CAObjectTreeNode = NewObject("T", "Variable", "0")
        ' The index list is read one name per line, so the trailing line break leaves an empty
        ' line; the call fails and sets the engine's error code.
        Assert.Equal("False", RunObjMethod("CreateDefTable", "I" & vbCrLf))
        Assert.NotEqual(0, Engine.ErrorCode)
        ' T is a Variable, not an Index, so it is refused as well.
        Assert.Equal("False", RunObjMethod("CreateDefTable", "T"))
        Assert.Equal("True", RunObjMethod("CreateDefTable", "I"))
        RunObjMethod("DefTable")
        Dim table As CATableTreeNode = CType(Selected, CATableTreeNode)
        Assert.Equal("D", Form.TableTypeBox.Text)
        Assert.Equal("1", Form.NumDimsBox.Text)
        Assert.True(Form.UpdateButton.Visible)
        ' Column 0 of each row in the index grid holds an index name.
        Assert.Equal("I", table.m_dataTable.Rows(0)(0))
        SelectNode(node)
        ' Once a definition table exists, the object's definition type becomes an edit table.
        Assert.Equal("1: Edit table", Form.DefinitionTypeBox.Text)
    End Sub

    ''' <summary>
    ''' A picture file named by the Pict attribute of a new object X, which stays selected.
    ''' </summary>
    Private Function NewPictureObject() As CAObjectTreeNode
        ' The file lives in the per-test folder, which Dispose deletes with everything in it.
        Dim file As String = Path.Combine(Folder, "pict.png")
        ' The 20 by 10 size is checked later, when the image view shows this picture.
        Using bmp As New Bitmap(20, 10)
            bmp.Save(file, Imaging.ImageFormat.Png)
        End Using
        Dim node As CAObjectTreeNode = NewObject("X", "Variable", "1")
        RunObjMethod("SetAttribute", "Pict", file)
        Return node
    End Function

    <Fact>
    Public Sub PicturesBecomeImageNodes()
        Dim node As CAObjectTreeNode = NewPictureObject()
        Dim file As String = Path.Combine(Folder, "out.gif")
        Assert.Equal("True", RunObjMethod("PictureToFile", file, "image/gif"))
        Assert.Equal("Picture: " & file, Selected.Text)
        SelectNode(node)
        RunObjMethod("PictureToStream", "", "image/png")
        Assert.Equal("Picture from X", Selected.Text)
        SelectNode(node)
        Assert.Equal("[CAPicture]", RunObjMethod("GetAttribute", "Pict"))
        Assert.Equal("Picture from GetAttribute", Selected.Text)
        SelectNode(node)
        ' TIFF output is refused and adds no node, so the three children are the GIF file, the PNG
        ' stream and the GetAttribute picture.
        Assert.Equal("False", RunObjMethod("PictureToFile", file, "image/tiff"))
        Assert.Equal(3, node.Nodes.Count)
    End Sub

    <Fact>
    Public Sub ImageViewShowsThePictureAndCloses()
        Dim node As CAObjectTreeNode = NewPictureObject()
        ' A stream picture is shown in the image view at its original 20 by 10 size.
        RunObjMethod("PictureToStream", "", "image/bmp")
        Assert.True(Form.ImageView.Visible)
        Assert.Equal(New Size(20, 10), Form.ImageBox.Image.Size)
        ' Closing the view removes the image node from the object and hides the view.
        Form.CloseImageButton.PerformClick()
        Assert.Equal(0, node.Nodes.Count)
        Assert.False(Form.ImageView.Visible)
    End Sub
End Class
