Imports AdeTest

Public Class TableTests
    Inherits FormTest

    <Fact>
    Public Sub RenderingStylePanelSetsTheStyle()
        ' The assertions read rs after each control change, so every check box and radio button
        ' must write through to the engine's default style at once.
        Form.DefaultRenderingStyleButton.PerformClick()
        Dim rs As ADEW.CARenderingStyle = Engine.DefaultRenderingStyle
        For Each box As CheckBox In {Form.GeneralExpressionCheckbox, Form.NumberAsTextCheckbox, Form.FullPrecisionCheckbox, Form.ReferenceAsTextCheckbox, Form.NewLineAsCRLFCheckbox, Form.PictureAsTextCheckbox, Form.DateTimeAsRealCheckBox}
            box.Checked = True
        Next
        Assert.True(rs.GeneralExpression And rs.NumberAsText And rs.FullPrecision And rs.ReferenceAsText And rs.NewLineAsCRLF And rs.PictureAsText And rs.DateTimeAsReal)
        ' Turning full precision off makes 1 / 3 render as 0.3333 later in this test.
        Form.FullPrecisionCheckbox.Checked = False
        Form.SingleQuoteRadio.Checked = True
        Assert.Equal(1, rs.StringQuotes)
        ' Double quotes are left selected, so the text 'b' later comes back wrapped in double
        ' quotes.
        Form.DoubleQuoteRadio.Checked = True
        Assert.Equal(2, rs.StringQuotes)
        Dim handleFormats As New List(Of Integer)
        ' Checked in this order, the radios give HandleFormat 1, 2, 3 and 0.
        For Each radio As RadioButton In {Form.VarTermCAObjectRadio, Form.VarTermTitleRadio, Form.VarTermSentenceCaseRadio, Form.VarTermIdentRadio}
            radio.Checked = True
            handleFormats.Add(rs.HandleFormat)
        Next
        Assert.Equal({1, 2, 3, 0}, handleFormats)
        NewObject("X", "Variable", "[1 / 3, 'b']")
        RunObjMethod("ResultTable")
        ' The list [1 / 3, 'b'] has a single dimension; element 1 is 1 / 3 and element 2 is the
        ' text b.
        Assert.Equal("0.3333", RunTableMethod("GetDataByElements", "", "1"))
        Assert.Equal("""b""", RunTableMethod("GetDataByElements", "", "2"))
    End Sub

    <Fact>
    Public Sub RenderingStyleNodeShowsTheStyle()
        ' Here the style is set first and the panel opened after, so the controls are loaded from
        ' the style; NumberAsText was never set and stays unchecked.
        Engine.DefaultDefTableRenderingStyle.StringQuotes = 1
        Engine.DefaultDefTableRenderingStyle.HandleFormat = 2
        Engine.DefaultDefTableRenderingStyle.PictureAsText = True
        Form.DefaultDefTabRenderingStyleButton.PerformClick()
        Assert.True(Form.SingleQuoteRadio.Checked)
        Assert.True(Form.VarTermTitleRadio.Checked)
        Assert.True(Form.PictureAsTextCheckbox.Checked)
        Assert.False(Form.NumberAsTextCheckbox.Checked)
    End Sub

    <Fact>
    Public Sub TableDataIsGotSetAndUpdated()
        Dim table As CATableTreeNode = NewTable()
        ' Row b of the table holds 4, 5, 6, so label b with J = 3 gives 6.
        Assert.Equal("6", RunTableMethod("GetDataByLabels", "", """b""", "3"))
        ' Elements are 1-based positions: I = 1 is a, and J = 2 gives 2.
        Assert.Equal("2", RunTableMethod("GetDataByElements", "", "1", "2"))
        ' There is no label c in I, so the value box comes back empty and the engine's error code
        ' is set.
        Assert.Equal("", RunTableMethod("GetDataByLabels", "", "c", "3"))
        Assert.NotEqual(0, Engine.ErrorCode)
        ' The Set methods report True in the return box, while the value box keeps the value that
        ' was typed.
        RunTableMethod("SetDataByLabels", "60", "b", "3")
        Assert.Equal("True", Form.CATableRetValBox.Text)
        RunTableMethod("SetDataByElements", "east", "1", "1")
        ' Elements (2, 3) are the cell at b and 3, which was just set from 6 to 60.
        Assert.Equal("60", RunTableMethod("GetDataByElements", "", "2", "3"))
        ' Update writes the edited grid back into T's definition. Its two-dimensional result,
        ' flattened row by row, gives row a then row b, so east, 2, 3, 4, 5 and 60.
        Form.UpdateButton.PerformClick()
        Assert.Equal("True", Form.CATableRetValBox.Text)
        Dim result As Object() = CType(Engine.GetObjectByName("T").Result(), Object(,)).Cast(Of Object)().ToArray()
        Assert.Equal({"east", 2.0, 3.0, 4.0, 5.0, 60.0}, result)
        ' A non-integer element raises a message box; MessagesDuring closes it and returns its
        ' text.
        Dim messages As List(Of String) = MessagesDuring(Sub() RunTableMethod("GetDataByElements", "", "a", "1"))
        Assert.Equal({"The value for Index I must be an integer for the ..ByElements methods"}, messages)
    End Sub

    <Fact>
    Public Sub IndexOrderUpAndDownAsTheEngineReadsIt()
        Dim table As CATableTreeNode = NewTable()
        ' Row 0 holds I, the first index, so it can move down but not up.
        SelectRow(0)
        Assert.False(Form.IndexOrderUp.Enabled)
        Assert.True(Form.SetIndexOrderDown.Enabled)
        Form.SetIndexOrderDown.PerformClick()
        Assert.Equal("J", table.m_tab.IndexName(1))
        Assert.Equal({"J", "I"}, {table.m_dataTable.Rows(0)(0), table.m_dataTable.Rows(1)(0)})
        Assert.Equal(1, Form.TableGrid.CurrentCell.RowNumber)
        Assert.Equal("4", RunTableMethod("GetDataByElements", "", "1", "2"))
        Assert.False(Form.SetIndexOrderDown.Enabled)
        Form.IndexOrderUp.PerformClick()
        Assert.Equal("I", table.m_tab.IndexName(1))
    End Sub

    <Fact>
    Public Sub SubscriptAndSliceMakeSubTables()
        Dim table As CATableTreeNode = NewTable()
        TypeSubscripts("b", "3")
        SelectRow(0)
        Form.SubscriptButton.PerformClick()
        Dim subTable As CATableTreeNode = CType(Selected, CATableTreeNode)
        Assert.Equal("1", Form.NumDimsBox.Text)
        Assert.True(Form.UpdateButton.Visible)
        Assert.Equal("5", RunTableMethod("GetDataByLabels", "", "2"))
        SelectNode(table)
        TypeSubscripts("2", "")
        SelectRow(0)
        Form.SliceButton.PerformClick()
        Assert.Equal("J", CType(Selected, CATableTreeNode).m_dataTable.Rows(0)(0))
        Assert.Equal("6", RunTableMethod("GetDataByElements", "", "3"))
        Assert.Equal(2, table.Nodes.Count)
    End Sub

    <Fact>
    Public Sub SliceNeedsAPositionFromOneToNumDims()
        NewTable()
        Dim enabled As New List(Of Boolean)
        ' Only 2 enables Slice here; 3, 0, a non-number and an empty entry each disable it.
        For Each item As String In {"2", "3", "0", "x", ""}
            TypeSubscripts(item)
            SelectRow(0)
            enabled.Add(Form.SliceButton.Enabled)
        Next
        Assert.Equal({True, False, False, False, False}, enabled)
        ' With an empty subscript typed, Subscript is disabled as well.
        Assert.False(Form.SubscriptButton.Enabled)
    End Sub

    <Fact>
    Public Sub IndexNodeShowsRenamesAndLooksUp()
        Dim table As CATableTreeNode = NewTable()
        SelectRow(0)
        Form.GetIndexObjectButton.PerformClick()
        Assert.Equal("CAIndex[I]", Selected.Text)
        Assert.Equal("2", Form.IndexElementsBox.Text)
        Form.IndexPositionBox.Text = "2"
        Form.GetValueByNumberButton.PerformClick()
        Assert.Equal("b", Form.IndexValueBox.Text)
        Form.IndexValueBox.Text = "a"
        Form.GetNumberByValueButton.PerformClick()
        Assert.Equal("1", Form.IndexPositionBox.Text)
        Form.IndexNameBox.Text = "K"
        ' Renaming through the index node also renames the engine object, so K can then be found
        ' by name.
        Form.IndexRenameButton.PerformClick()
        Assert.Equal("CAIndex[K]", Selected.Text)
        Assert.NotNull(Engine.GetObjectByName("K"))
    End Sub

    <Fact>
    Public Sub GraphsBecomeImageNodes()
        Dim table As CATableTreeNode = NewTable(True)
        Dim file As String = Path.Combine(Folder, "graph.jpg")
        ' The method and MIME type are set before RunTableMethod so the graph is written as JPEG
        ' to the path in the value box.
        Form.TableMethodCombo.Text = "GraphToFile"
        Form.MimeType.Text = "image/jpeg"
        RunTableMethod("GraphToFile", file)
        Assert.Equal("Image : " & file, Selected.Text)
        Assert.True(System.IO.File.Exists(file))
        SelectNode(table)
        Form.TableMethodCombo.Text = "GraphToStream"
        ' The check box writes straight to the table's GraphWithStoredPivot flag.
        Form.GraphWithStoredPivotCheckbox.Checked = True
        Assert.True(table.m_tab.GraphWithStoredPivot)
        RunTableMethod("GraphToStream", "")
        Assert.Equal("Image of R", Selected.Text)
        ' A stream graph is drawn at the image box's own size.
        Assert.Equal(Form.ImageBox.Size, Form.ImageBox.Image.Size)
    End Sub

    <Fact>
    Public Sub TableRenderingStyleShapesOnlyThatTable()
        Dim table As CATableTreeNode = NewTable(True)
        ' The button opens a node for this table's own rendering style, so a change there leaves
        ' the engine default untouched.
        Form.RenderingStyleButton.PerformClick()
        Assert.Equal("RenderingStyle for CATable[R]", Selected.Text)
        Form.NumberAsTextCheckbox.Checked = True
        Assert.True(table.m_tab.RenderingStyle.NumberAsText)
        Assert.False(Engine.DefaultRenderingStyle.NumberAsText)
        SelectNode(table)
        ' R = T * 10, so cell a, 1 is 10, and with NumberAsText set the table returns it as a
        ' String.
        Assert.Equal("10", RunTableMethod("GetDataByElements", "", "1", "1"))
        Assert.IsType(Of String)(table.m_tab.GetDataByElements({1, 1}))
    End Sub
End Class
