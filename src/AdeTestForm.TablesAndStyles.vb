' These handlers drive the engine object model through a tree view in which each node wraps one
' engine, object, table, index, rendering-style or image item. A handler reads the selected node,
' casts it to the node type it expects, and calls the wrapped object. Any object that comes back
' is added as a child node and then selected. Pictures and graphs are written into an in-memory
' stream, rewound and loaded into image nodes. The release handlers hide the panels first;
' ADETreeNode.Release then releases the children before removing the node, and the derived nodes
' release their COM object after that.
Imports ADEW
Imports System.Runtime.InteropServices.Marshal
Imports System.IO
Imports System.Data
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports Microsoft.Win32

Partial Public Class AdeTestForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The engine writes the picture into a MemoryStream through the StreamConnector. The connector
    ''' is rewound to the start before Image.FromStream reads it back, because the write leaves the
    ''' position at the end. On success the image becomes a child of the selected node and is
    ''' selected. On failure the tree is left as it was and False is returned.
    ''' </summary>
    Private Function DoPictureToStream(ByVal obj As CAObject, ByVal mimeType As String) As Boolean
        Dim ms As New IO.MemoryStream
        Dim streamc As New StreamConnector(ms)
        Dim okay As Boolean

        okay = obj.PictureToStream(streamc, mimeType)
        If okay Then
            streamc.Seek(0, SeekOrigin.Begin)
            Dim imageNode As New ImageViewNode(Drawing.Image.FromStream(streamc))

            imageNode.Text = "Picture from " + obj.Name
            Me.ObjectTreeView.SelectedNode.Nodes.Add(imageNode)
            Me.ObjectTreeView.SelectedNode = imageNode
        End If
        Return okay
    End Function

    ''' <summary>
    ''' Follows the same stream pattern as DoPictureToStream, but renders the table's graph instead
    ''' of an object's picture.
    ''' </summary>
    Private Function DoGraphToStream(ByVal tab As CATable, ByVal mimeType As String) As Boolean
        Dim ms As New IO.MemoryStream
        Dim streamc As New StreamConnector(ms)
        Dim okay As Boolean

        ' The graph size has to be set before GraphToStream renders, so the image matches the
        ' ImageBox's current width and height.
        tab.GraphWidth = Me.ImageBox.Width
        tab.GraphHeight = Me.ImageBox.Height
        okay = tab.GraphToStream(streamc, mimeType)
        If okay Then
            streamc.Seek(0, SeekOrigin.Begin)
            Dim imageNode As New ImageViewNode(Drawing.Image.FromStream(streamc))

            imageNode.Text = "Image of " + tab.Name
            Me.ObjectTreeView.SelectedNode.Nodes.Add(imageNode)
            Me.ObjectTreeView.SelectedNode = imageNode
        End If
        Return okay
    End Function

    ''' <summary>
    ''' Follows the same stream pattern for a CAPicture object. The node label comes from the
    ''' caller's methodName rather than from the object.
    ''' </summary>
    Private Function DoCAPictureToStream(ByVal obj As CAPicture, ByVal mimeType As String, ByVal methodName As String) As Boolean
        Dim ms As New IO.MemoryStream
        Dim streamc As New StreamConnector(ms)
        Dim okay As Boolean

        okay = obj.ToStream(streamc, mimeType)
        If okay Then
            streamc.Seek(0, SeekOrigin.Begin)
            Dim imageNode As New ImageViewNode(Drawing.Image.FromStream(streamc))

            imageNode.Text = "Picture from " + methodName
            Me.ObjectTreeView.SelectedNode.Nodes.Add(imageNode)
            Me.ObjectTreeView.SelectedNode = imageNode
        End If
        Return okay
    End Function

    ''' <summary>
    ''' The panels are hidden before Release, because Release removes the selected node and releases
    ''' the object that the visible panel is showing.
    ''' </summary>
    Private Sub ReleaseObjButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReleaseObjButton.Click
        Dim treeNode As CAObjectTreeNode

        ' This is an implicit narrowing cast: if the selection is not a CAObjectTreeNode it throws
        ' InvalidCastException.
        treeNode = Me.ObjectTreeView.SelectedNode
        Me.HidePanels()
        treeNode.Release()
    End Sub

    Private Sub TableReleaseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TableReleaseButton.Click
        Dim treeNode As CATableTreeNode

        treeNode = Me.ObjectTreeView.SelectedNode
        Me.HidePanels()
        treeNode.Release()
    End Sub

    ''' <summary>
    ''' Builds one subscript per table dimension from column 1 of the node's data table, then
    ''' dispatches on the method name in the combo.
    ''' </summary>
    Private Sub TableExecuteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TableExecuteButton.Click
        Dim treeNode As CATableTreeNode
        Dim tab As CATable
        Dim numDims As Integer
        Dim bByLabels As Boolean

        treeNode = Me.ObjectTreeView.SelectedNode
        tab = treeNode.m_tab
        numDims = treeNode.m_tab.NumDims
        ' For a table with zero dimensions the bounds are 0 To -1, which gives an empty array.
        Dim subscripts(0 To numDims - 1) As Object
        bByLabels = (Me.TableMethodCombo.Text = "GetDataByLabels") Or (Me.TableMethodCombo.Text = "SetDataByLabels")

        ' Subscripts are parsed only for the first four combo entries. For any other entry every
        ' element stays Nothing.
        If Me.TableMethodCombo.SelectedIndex < 4 Then
            For i As Integer = 0 To numDims - 1
                Dim item As String
                item = CStr(treeNode.m_dataTable.Rows(i).Item(1))
                Try
                    ' For example, the cell text "Low" in quotes becomes the text Low, and 5
                    ' becomes the integer 5. The text abc throws FormatException: the ByLabels
                    ' methods keep it as text, and the ByElements methods show a message and stop.
                    ' A lone quote character has length 1, so it also goes to Integer.Parse.
                    If item.Length > 1 And item.StartsWith("""") And item.EndsWith("""") Then
                        subscripts(i) = item.Substring(1, item.Length - 2)
                    Else
                        subscripts(i) = Integer.Parse(item)
                    End If
                Catch formatExcp As FormatException
                    If bByLabels = False Then
                        MsgBox("The value for Index " & treeNode.m_dataTable.Rows(i).Item(0) & " must be an integer for the ..ByElements methods", MsgBoxStyle.Exclamation, "Bad parameters")
                        Exit Sub
                    End If
                    subscripts(i) = item ' Treat non-integer elements as text!
                End Try
            Next
        End If

        Dim s As String
        Dim result As Object

        ' The value is captured before the dispatch; the Set methods send it to the table as it
        ' is.
        s = Me.ValueBox.Text
        Me.CATableRetValBox.Text = ""
        result = Nothing
        Select Case Me.TableMethodCombo.Text
            Case "SetDataByLabels"
                Me.CATableRetValBox.Text = tab.SetDataByLabels(s, subscripts).ToString

            Case "GetDataByLabels"
                result = tab.GetDataByLabels(subscripts)
                ' A Nothing result clears the box instead of being converted to text.
                If result Is Nothing Then
                    Me.ValueBox.Text = Nothing
                Else
                    Me.ValueBox.Text = Me.VariantToText(result, Me.TableMethodCombo.Text)
                End If

            Case "SetDataByElements"
                Me.CATableRetValBox.Text = tab.SetDataByElements(s, subscripts).ToString

            Case "GetDataByElements"
                result = tab.GetDataByElements(subscripts)
                If result Is Nothing Then
                    Me.ValueBox.Text = Nothing
                Else
                    Me.ValueBox.Text = Me.VariantToText(result, Me.TableMethodCombo.Text)
                End If

            Case "AtomicValue"
                result = tab.AtomicValue()
                If result Is Nothing Then
                    Me.ValueBox.Text = Nothing
                Else
                    Me.ValueBox.Text = Me.VariantToText(result, Me.TableMethodCombo.Text)
                End If

            Case "GraphToFile"
                s = Me.ValueBox.Text
                Me.CATableRetValBox.Text = Me.DoGraphToFile(tab, s, Me.MimeType.Text).ToString()

            Case "GraphToStream"
                Me.CATableRetValBox.Text = Me.DoGraphToStream(tab, Me.MimeType.Text).ToString()
        End Select

        ' A CATable or CAObject result is attached under the table node and selected. The Set and
        ' Graph cases leave result as Nothing, so they add no node.
        If TypeOf result Is CATable Then
            Dim newTreeNode As CATableTreeNode

            newTreeNode = New CATableTreeNode(result, False)
            treeNode.Nodes.Add(newTreeNode)
            Me.ObjectTreeView.SelectedNode = newTreeNode
        ElseIf TypeOf result Is CAObject Then
            Dim newTreeNode As CAObjectTreeNode

            newTreeNode = New CAObjectTreeNode(result)
            treeNode.Nodes.Add(newTreeNode)
            Me.ObjectTreeView.SelectedNode = newTreeNode
        End If
    End Sub

    ''' <summary>
    ''' Runs the cell-change logic so that the button states match the current cell when the grid
    ''' gains focus.
    ''' </summary>
    Protected Sub Grid_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Grid_CurCellChange(sender, e)
    End Sub

    ''' <summary>
    ''' Enables the index buttons only while column 0 is the current cell. For example, with 3
    ''' dimensions, row 0 disables Up and enables Down (1 &lt; 3), and row 2 enables Up and disables
    ''' Down (3 &lt; 3 is false).
    ''' </summary>
    Protected Sub Grid_CurCellChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim numDims As Integer
        Dim row As Integer = Me.TableGrid.CurrentCell.RowNumber
        Dim col As Integer = Me.TableGrid.CurrentCell.ColumnNumber

        ' This is an exact type test, so a subclass of CATableTreeNode would also exit here.
        If Not (Me.ObjectTreeView.SelectedNode.GetType() Is GetType(CATableTreeNode)) Then
            Exit Sub
        End If

        numDims = CType(Me.ObjectTreeView.SelectedNode, CATableTreeNode).m_tab.NumDims
        IndexOrderUp.Enabled = (row > 0) And (col = 0) And (numDims > 0)
        SetIndexOrderDown.Enabled = (row + 1 < numDims) And (col = 0) And (numDims > 0)
        GetIndexObjectButton.Enabled = (col = 0) And (numDims > 0)
        If (numDims > 0) And (col = 0) Then
            ' Slice needs the column-1 text to parse as an integer from 1 to numDims. With 3
            ' dimensions, "2" enables it, while "4" or quoted text leaves it disabled. Subscript
            ' only needs the text to be non-empty.
            Dim value As String = TableGrid.Item(row, 1).ToString()

            Me.SubscriptButton.Enabled = (value <> "")
            Dim number As Integer
            Me.SliceButton.Enabled = (value <> "") And Integer.TryParse(value, number) And (number >= 1) And (number <= numDims)
        End If
    End Sub

    ''' <summary>
    ''' The index name is taken from column 0 of the current grid row. If GetIndexObject returns
    ''' Nothing, the tree is left as it was.
    ''' </summary>
    Private Sub GetIndexObjectButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetIndexObjectButton.Click
        Dim treeNode As CATableTreeNode
        Dim tab As CATable
        Dim i As Integer
        Dim index As CAIndex
        Dim newTreeNode As CAIndexTreeNode
        Dim name As String

        treeNode = Me.ObjectTreeView.SelectedNode
        tab = treeNode.m_tab
        i = Me.TableGrid.CurrentCell.RowNumber
        name = treeNode.m_dataTable.Rows(i).Item(0).ToString()
        index = tab.GetIndexObject(name)
        If Not index Is Nothing Then
            Me.HidePanels()
            newTreeNode = New CAIndexTreeNode(index)
            treeNode.Nodes.Add(newTreeNode)
            Me.ObjectTreeView.SelectedNode = newTreeNode
        End If
    End Sub

    ''' <summary>
    ''' Swaps both columns (name and value) of two data-table rows, sends the resulting name order
    ''' to the table, and then rewrites column 0 from the table's own IndexName list, so the grid
    ''' shows the order the table kept. For example, names A, B, C with Up on row 1 become B, A, C.
    ''' </summary>
    Private Sub SwapIndexOrder(ByVal row1 As Integer, ByVal row2 As Integer)
        Dim treeNode As CATableTreeNode
        Dim tab As CATable
        Dim numDims As Integer
        Dim datatable As DataTable
        Dim i, j As Integer
        Dim s As String

        treeNode = Me.ObjectTreeView.SelectedNode
        tab = treeNode.m_tab
        numDims = tab.NumDims
        datatable = treeNode.m_dataTable
        ' Column 0 is read-only for the grid, so it is opened only for the duration of this
        ' rewrite and locked again afterwards.
        datatable.Columns(0).ReadOnly = False
        For j = 0 To 1
            ' The swapped row1 value goes through ToString, so it comes back into the table as a
            ' String.
            s = datatable.Rows(row1)(j).ToString()
            datatable.Rows(row1)(j) = datatable.Rows(row2)(j)
            datatable.Rows(row2)(j) = s
        Next

        Dim names(0 To numDims - 1) As String
        For i = 0 To numDims - 1
            names(i) = treeNode.m_dataTable.Rows(i).Item(0).ToString()
        Next
        tab.SetIndexOrder(names)

        ' IndexName is 1-based while the rows are 0-based, which is why row i - 1 takes
        ' IndexName(i).
        For i = 1 To numDims
            datatable.Rows(i - 1)(0) = tab.IndexName(i)
        Next i
        datatable.Columns(0).ReadOnly = True
        ' The current cell moves to row1, which is where the moved row now sits, for both Up and
        ' Down.
        Me.TableGrid.CurrentCell = New DataGridCell(row1, 0)
    End Sub

    Private Sub IndexOrderUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndexOrderUp.Click
        ' Up swaps with the row above. The Enabled rule in Grid_CurCellChange keeps row - 1 at 0
        ' or above.
        SwapIndexOrder(TableGrid.CurrentCell.RowNumber - 1, TableGrid.CurrentCell.RowNumber)
    End Sub

    Private Sub SetIndexOrderDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetIndexOrderDown.Click
        ' Down swaps with the row below. The Enabled rule keeps row + 1 below numDims.
        SwapIndexOrder(TableGrid.CurrentCell.RowNumber + 1, TableGrid.CurrentCell.RowNumber)
    End Sub

    Private Sub UpdateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateButton.Click
        Dim tab As CATable

        tab = CType(Me.ObjectTreeView.SelectedNode, CATableTreeNode).m_tab

        If tab.Update() Then
            Me.CATableRetValBox.Text = "True"
        Else
            Me.CATableRetValBox.Text = "False"
        End If
    End Sub

    Private Sub IndexRelease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndexRelease.Click
        Me.HidePanels()
        CType(Me.ObjectTreeView.SelectedNode, CAIndexTreeNode).Release()
    End Sub

    ''' <summary>
    ''' The name is read back from the index after assignment, so the node text shows the name the
    ''' object actually holds.
    ''' </summary>
    Private Sub IndexRenameButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndexRenameButton.Click
        Dim index As CAIndex
        Dim treeNode As CAIndexTreeNode

        treeNode = Me.ObjectTreeView.SelectedNode
        index = treeNode.m_indObj
        index.Name = Me.IndexNameBox.Text
        treeNode.Text = "CAIndex[" + index.Name + "]"
        treeNode.UpdatePanel(Me)
    End Sub

    Private Sub GetNumberByValueButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetNumberByValueButton.Click
        Dim ind As CAIndex

        ind = CType(Me.ObjectTreeView.SelectedNode, CAIndexTreeNode).m_indObj
        ' Concatenating with "" turns the returned number into text for the box.
        Me.IndexPositionBox.Text = ind.GetNumberByValue(Me.IndexValueBox.Text) & ""
    End Sub

    ''' <summary>
    ''' Only a non-integer position is caught. Exceptions raised by GetValueByNumber itself still
    ''' propagate.
    ''' </summary>
    Private Sub GetValueByNumberButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetValueByNumberButton.Click
        Dim pos As Integer
        Dim index As CAIndex

        index = CType(Me.ObjectTreeView.SelectedNode, CAIndexTreeNode).m_indObj
        Try
            pos = Integer.Parse(Me.IndexPositionBox.Text)
            Me.IndexValueBox.Text = index.GetValueByNumber(pos).ToString()
        Catch formatExcp As FormatException
            MsgBox("The position must be an integer", MsgBoxStyle.Exclamation, "Bad parameter")
        End Try
    End Sub

    ''' <summary>
    ''' Enter triggers the Send button. Handled stays False, so the key still reaches the text box.
    ''' </summary>
    Private Sub CommandBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CommandBox.KeyPress
        e.Handled = False
        If e.KeyChar = vbCr Then
            SendButton.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' The raw column-1 grid value is passed to Subscript unchanged. The new node's second argument
    ''' is True when the result's TableType is "D".
    ''' </summary>
    Private Sub SubscriptButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubscriptButton.Click
        Dim treeNode As CATableTreeNode
        Dim tab As CATable
        Dim i As Integer
        Dim index As CAIndex
        Dim s As String
        Dim subTable As CATable
        Dim newTreeNode As CATableTreeNode

        treeNode = Me.ObjectTreeView.SelectedNode
        tab = treeNode.m_tab
        i = Me.TableGrid.CurrentCell.RowNumber
        s = treeNode.m_dataTable.Rows(i).Item(0).ToString()
        index = tab.GetIndexObject(s)
        If Not index Is Nothing Then
            subTable = tab.Subscript(index, Me.TableGrid.Item(i, 1))
            If Not subTable Is Nothing Then
                Me.HidePanels()
                newTreeNode = New CATableTreeNode(subTable, subTable.TableType = "D")
                treeNode.Nodes.Add(newTreeNode)
                Me.ObjectTreeView.SelectedNode = newTreeNode
            End If
        End If
    End Sub

    Private Sub SliceButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SliceButton.Click
        Dim treeNode As CATableTreeNode
        Dim tab As CATable
        Dim i As Integer
        Dim index As CAIndex
        Dim s As String
        Dim element As Integer
        Dim slice As CATable
        Dim newTreeNode As CATableTreeNode

        treeNode = Me.ObjectTreeView.SelectedNode
        tab = treeNode.m_tab
        i = Me.TableGrid.CurrentCell.RowNumber
        s = treeNode.m_dataTable.Rows(i).Item(0)
        ' Integer.Parse relies on the Slice button being enabled only for integer text.
        element = Integer.Parse(Me.TableGrid.Item(i, 1))
        index = tab.GetIndexObject(s)
        If Not index Is Nothing Then
            slice = tab.Slice(index, element)
            If Not slice Is Nothing Then
                Me.HidePanels()
                newTreeNode = New CATableTreeNode(slice, slice.TableType = "D")
                treeNode.Nodes.Add(newTreeNode)
                Me.ObjectTreeView.SelectedNode = newTreeNode
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the value and graph controls to their defaults, then adjusts them for the chosen
    ''' method. The Get methods and AtomicValue make the value box read-only because it receives
    ''' results.
    ''' </summary>
    Private Sub TableMethodCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TableMethodCombo.SelectedIndexChanged
        Dim tableNode As CATableTreeNode

        tableNode = ObjectTreeView.SelectedNode
        ValueLabel.Visible = True
        ValueLabel.Enabled = True
        ValueLabel.Text = "Value:"
        ValueBox.ReadOnly = False
        ValueBox.Visible = True
        MimeType.Visible = False
        mimeLabel.Visible = False
        GraphWithStoredPivotCheckbox.Visible = False

        Select Case TableMethodCombo.Text
            Case "GraphToFile"
                ValueLabel.Text = "Filename:"
                MimeType.Visible = True
                If tableNode IsNot Nothing Then
                    ' Setting Checked can raise GraphWithStoredPivotCheckbox_CheckedChanged, which
                    ' writes the same value back to the table.
                    GraphWithStoredPivotCheckbox.Checked = tableNode.m_tab.GraphWithStoredPivot
                End If
                GraphWithStoredPivotCheckbox.Visible = True
                mimeLabel.Visible = True

            Case "GraphToStream"
                ValueLabel.Visible = False
                ValueBox.Visible = False
                MimeType.Visible = True
                If tableNode IsNot Nothing Then
                    GraphWithStoredPivotCheckbox.Checked = tableNode.m_tab.GraphWithStoredPivot
                End If
                GraphWithStoredPivotCheckbox.Visible = True
                mimeLabel.Visible = True

            Case "GetDataByLabels", "GetDataByElements", "AtomicValue"
                ValueBox.ReadOnly = True
        End Select
    End Sub

    ''' <summary>
    ''' Opens or reselects a node for the selected table's rendering style.
    ''' </summary>
    Private Sub RenderingStyleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenderingStyleButton.Click
        Dim treeNode As CATableTreeNode

        treeNode = CType(Me.ObjectTreeView.SelectedNode, CATableTreeNode)
        DoDefaultRenderingStyleButtonClick("RenderingStyle for " + treeNode.Text, treeNode.m_tab.RenderingStyle)
    End Sub

    Private Sub ReleaseRSButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReleaseRSButton.Click
        Me.HidePanels()
        CType(Me.ObjectTreeView.SelectedNode, CARenderingStyleTreeNode).Release()
    End Sub

    ''' <summary>
    ''' Reuses an existing child node that wraps the same rendering-style object (reference
    ''' equality), so repeated clicks do not add duplicates. Otherwise it adds a titled node and
    ''' selects it.
    ''' </summary>
    Private Sub DoDefaultRenderingStyleButtonClick(ByVal title As String, ByVal rs As CARenderingStyle)
        Dim rsTreeNode As CARenderingStyleTreeNode

        ' Every child must be an ADETreeNode, or the loop's cast throws.
        For Each tNode As ADETreeNode In Me.ObjectTreeView.SelectedNode.Nodes
            If TypeOf tNode Is CARenderingStyleTreeNode AndAlso rs Is CType(tNode, CARenderingStyleTreeNode).m_rsObj Then
                ObjectTreeView.SelectedNode = tNode
                Exit Sub
            End If
        Next
        rsTreeNode = New CARenderingStyleTreeNode(rs)
        ObjectTreeView.SelectedNode.Nodes.Add(rsTreeNode)
        rsTreeNode.Text = title
        ObjectTreeView.SelectedNode = rsTreeNode
    End Sub

    Private Sub DefaultDefTabRenderingStyleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultDefTabRenderingStyleButton.Click
        Dim engTreeNode As CAEngineTreeNode

        engTreeNode = CType(Me.ObjectTreeView.SelectedNode, CAEngineTreeNode)
        DoDefaultRenderingStyleButtonClick("Default RenderingStyle for DefTables:", engTreeNode.m_ade.DefaultDefTableRenderingStyle)
    End Sub

    Private Sub DefaultRenderingStyleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultRenderingStyleButton.Click
        Dim engTreeNode As CAEngineTreeNode

        engTreeNode = CType(Me.ObjectTreeView.SelectedNode, CAEngineTreeNode)
        DoDefaultRenderingStyleButtonClick("Default RenderingStyle for results:", engTreeNode.m_ade.DefaultRenderingStyle)
    End Sub

    ''' <summary>
    ''' Each rendering-style control writes its value straight to the selected node's style object
    ''' as soon as it changes.
    ''' </summary>
    Private Sub GeneralExpressionCheckbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneralExpressionCheckbox.CheckedChanged
        CType(Me.ObjectTreeView.SelectedNode, CARenderingStyleTreeNode).m_rsObj.GeneralExpression = Me.GeneralExpressionCheckbox.Checked
    End Sub

    Private Sub NumberAsTextCheckbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumberAsTextCheckbox.CheckedChanged
        CType(Me.ObjectTreeView.SelectedNode, CARenderingStyleTreeNode).m_rsObj.NumberAsText = Me.NumberAsTextCheckbox.Checked
    End Sub

    Private Sub FullPrecisionCheckbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FullPrecisionCheckbox.CheckedChanged
        CType(Me.ObjectTreeView.SelectedNode, CARenderingStyleTreeNode).m_rsObj.FullPrecision = Me.FullPrecisionCheckbox.Checked
    End Sub

    Private Sub ReferenceAsTextCheckbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReferenceAsTextCheckbox.CheckedChanged
        CType(Me.ObjectTreeView.SelectedNode, CARenderingStyleTreeNode).m_rsObj.ReferenceAsText = Me.ReferenceAsTextCheckbox.Checked
    End Sub

    ''' <summary>
    ''' All three radios share this handler, so it runs for both the button being cleared and the
    ''' one being set. Each run derives the value from the current checks: double 2, single 1, none
    ''' 0.
    ''' </summary>
    Private Sub StringQuotesRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoubleQuoteRadio.CheckedChanged, SingleQuoteRadio.CheckedChanged, NoQuotesRadio.CheckedChanged
        Dim r As CARenderingStyle

        r = CType(Me.ObjectTreeView.SelectedNode, CARenderingStyleTreeNode).m_rsObj
        If Me.DoubleQuoteRadio.Checked Then
            r.StringQuotes = 2
        ElseIf Me.SingleQuoteRadio.Checked Then
            r.StringQuotes = 1
        Else
            r.StringQuotes = 0
        End If
    End Sub

    ''' <summary>
    ''' Maps the checked radio to a number: CAObject 1, Title 2, SentenceCase 3, and Ident (the
    ''' remaining case) 0.
    ''' </summary>
    Private Sub HandleFormatRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VarTermSentenceCaseRadio.CheckedChanged, VarTermTitleRadio.CheckedChanged, VarTermIdentRadio.CheckedChanged, VarTermCAObjectRadio.CheckedChanged
        Dim r As CARenderingStyle

        r = CType(Me.ObjectTreeView.SelectedNode, CARenderingStyleTreeNode).m_rsObj
        If Me.VarTermCAObjectRadio.Checked Then
            r.HandleFormat = 1
        ElseIf Me.VarTermTitleRadio.Checked Then
            r.HandleFormat = 2
        ElseIf Me.VarTermSentenceCaseRadio.Checked Then
            r.HandleFormat = 3
        Else
            r.HandleFormat = 0
        End If
    End Sub

    Private Sub CloseImageButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseImageButton.Click
        Dim imgNode As ADETreeNode

        imgNode = Me.ObjectTreeView.SelectedNode
        Me.HidePanels()
        imgNode.Release()
    End Sub

    Private Sub NewLineAsCRLFCheckbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewLineAsCRLFCheckbox.CheckedChanged
        CType(Me.ObjectTreeView.SelectedNode, CARenderingStyleTreeNode).m_rsObj.NewLineAsCRLF = Me.NewLineAsCRLFCheckbox.Checked
    End Sub

    Private Sub PictureAsTextCheckbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureAsTextCheckbox.CheckedChanged
        CType(Me.ObjectTreeView.SelectedNode, CARenderingStyleTreeNode).m_rsObj.PictureAsText = Me.PictureAsTextCheckbox.Checked
    End Sub

    ''' <summary>
    ''' The Nothing check only covers an empty selection; a selected node of another type makes the
    ''' cast throw. UpdatePanel then refreshes the panel from the engine.
    ''' </summary>
    Private Sub DefaultEvaluationTimeLimitBox_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultEvaluationTimeLimitBox.ValueChanged
        Dim engineTreeNode As CAEngineTreeNode

        engineTreeNode = CType(Me.ObjectTreeView.SelectedNode, CAEngineTreeNode)
        If Not (engineTreeNode Is Nothing) Then
            engineTreeNode.m_ade.DefaultEvaluationTimeLimit = DefaultEvaluationTimeLimitBox.Value
            engineTreeNode.UpdatePanel(Me)
        End If
    End Sub

    ''' <summary>
    ''' Writes the checkbox state to the selected table's GraphWithStoredPivot flag.
    ''' </summary>
    Private Sub GraphWithStoredPivotCheckbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GraphWithStoredPivotCheckbox.CheckedChanged
        Dim tableNode As CATableTreeNode

        tableNode = CType(Me.ObjectTreeView.SelectedNode, CATableTreeNode)
        If Not (tableNode Is Nothing) Then
            tableNode.m_tab.GraphWithStoredPivot = Me.GraphWithStoredPivotCheckbox.Checked
        End If
    End Sub

    ''' <summary>
    ''' Sends the new memory limit to the engine and refreshes the panel.
    ''' </summary>
    Private Sub MaxMemoryLimitBox_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaxMemoryLimitBox.ValueChanged
        Dim engineTreeNode As CAEngineTreeNode

        engineTreeNode = CType(Me.ObjectTreeView.SelectedNode, CAEngineTreeNode)
        If Not (engineTreeNode Is Nothing) Then
            engineTreeNode.m_ade.MaxMemoryLimit = MaxMemoryLimitBox.Value
            engineTreeNode.UpdatePanel(Me)
        End If
    End Sub

    Private Sub DateTimeAsRealCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimeAsRealCheckBox.CheckedChanged
        CType(Me.ObjectTreeView.SelectedNode, CARenderingStyleTreeNode).m_rsObj.DateTimeAsReal = Me.DateTimeAsRealCheckBox.Checked
    End Sub

End Class

''' <summary>
''' This is the base tree node that the form's handlers call through: UpdatePanel fills the form,
''' and Release tears down the subtree.
''' </summary>
Class ADETreeNode
    Inherits TreeNode
    ''' <summary>
    ''' CAEngineTreeNode sets this to 1.
    ''' </summary>
    Public m_type As Integer

    ''' <summary>
    ''' The base version does nothing; subclasses that show a panel override it.
    ''' </summary>
    Public Overridable Sub UpdatePanel(ByVal form As AdeTestForm)
    End Sub

    ''' <summary>
    ''' Children are released before this node is removed, so their engine objects are released
    ''' before the parent's. Each child removes itself, so a copy of the list is walked.
    ''' </summary>
    Public Overridable Sub Release()
        For Each tNode As ADETreeNode In New ArrayList(Me.Nodes)
            tNode.Release()
        Next
        Remove()
    End Sub
End Class

''' <summary>
''' Wraps an engine, numbers it for display, and registers a callback object that receives the main
''' form.
''' </summary>
Class CAEngineTreeNode
    Inherits ADETreeNode
    Public m_ade As CAEngine
    Public instNum As Integer
    ''' <summary>
    ''' The shared counter gives each engine node the next number, starting at 1. Numbers are not
    ''' reused after a release.
    ''' </summary>
    Public Shared gPrevInstNum As Integer

    Public m_lastReturnValue As String
    Public m_logWnd As LogForm
    Public m_bInProcess As Boolean
    Private m_callbacks As AdeCallbacks

    Public Sub New(ByVal ade As CAEngine, ByVal bInProcess As Boolean, ByVal mainForm As AdeTestForm)
        m_type = 1
        gPrevInstNum += 1
        instNum = gPrevInstNum
        If bInProcess Then
            Text = "CAEngine " & instNum & " (in process)"
        Else
            Text = "CAEngine " & instNum & " (out of process)"
        End If
        ' The callbacks are registered with the engine as part of construction, and Release later
        ' tells them the node is closing.
        m_callbacks = New AdeCallbacks(mainForm)
        ade.SetCallbackObject(m_callbacks)
        m_lastReturnValue = Nothing
        m_ade = ade
        m_bInProcess = bInProcess
        m_logWnd = Nothing
    End Sub

    Public Overrides Sub UpdatePanel(ByVal form As AdeTestForm)
        Dim isPhotoEnabled As Boolean

        form.Label2.Text = "CAEngine " & instNum & ":"
        form.ErrorCodeBox.Text = m_ade.ErrorCode.ToString
        form.ErrorTextBox.Text = m_ade.ErrorText
        form.DefaultEvaluationTimeLimitBox.Value = m_ade.DefaultEvaluationTimeLimit
        form.MaxMemoryLimitBox.Value = m_ade.MaxMemoryLimit
        form.OutputBufferBox.Text = m_ade.OutputBuffer
        form.CurrentModuleBox.Text = m_ade.CurrentModule.Name
        form.CommandBox.Text = m_ade.Command

        isPhotoEnabled = m_ade.Photo
        form.PhotoCheck.Checked = isPhotoEnabled
        form.CAEnginePanel.Visible = True
        ' The log is copied only when Photo is on and a log window exists. The caret is moved to
        ' the end so the newest text scrolls into view.
        If isPhotoEnabled And Not (m_logWnd Is Nothing) Then
            m_logWnd.LogBox.Text = m_ade.Log
            m_logWnd.LogBox.SelectionStart = m_logWnd.LogBox.Text.Length
            m_logWnd.LogBox.ScrollToCaret()
        End If

        ' In VB a String compared with Nothing is also equal when empty, so an empty return value
        ' hides the box as well.
        If m_lastReturnValue = Nothing Then
            form.MethodRetValLabel.Visible = False
            form.MethodRetValBox.Visible = False
        Else
            form.MethodRetValBox.Text = m_lastReturnValue
            form.MethodRetValLabel.Visible = True
            form.MethodRetValBox.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Children are released first through the base, then the engine's COM reference, and then the
    ''' callbacks are notified.
    ''' </summary>
    Public Overrides Sub Release()
        MyBase.Release()
        ReleaseComObject(m_ade)
        If Not (m_callbacks Is Nothing) Then
            m_callbacks.Closing()
        End If
        m_ade = Nothing
    End Sub
End Class

''' <summary>
''' Wraps a CAObject and shows its properties in the object panel.
''' </summary>
Class CAObjectTreeNode
    Inherits ADETreeNode
    Public m_obj As CAObject


    Public Sub New(ByVal obj As CAObject)
        m_obj = obj
        Text = "CAObject[" + obj.Name + "]"
    End Sub

    ''' <summary>
    ''' The subtree is released and removed before this object's COM reference is released.
    ''' </summary>
    Public Overrides Sub Release()
        MyBase.Release()

        ReleaseComObject(m_obj)
        m_obj = Nothing
    End Sub

    Public Overrides Sub UpdatePanel(ByVal form As AdeTestForm)
        form.CAObjectLabel.Text = "CAObject[" + m_obj.Name + "]"
        form.ClassTypeCombo.Text = m_obj.ClassType
        form.ObjectNameBox.Text = m_obj.Name
        form.CAObjectPanel.Visible = True

        ' The numeric ResultType is used directly as the combo index.
        form.ResultTypeCombo.SelectedIndex = CInt(m_obj.ResultType)
        form.EvaluationTimeLimitBox.Value = m_obj.MethodEvaluationTimeLimit

        ' Known definition codes get a label, and any other code is shown as its plain number.
        Select Case m_obj.DefinitionType
            Case -1
                form.DefinitionTypeBox.Text = "-1: Not defined or parsed"

            Case 0
                form.DefinitionTypeBox.Text = "0: General expression"

            Case 1
                form.DefinitionTypeBox.Text = "1: Edit table"

            Case 2
                form.DefinitionTypeBox.Text = "2: Prob table"

            Case 3
                form.DefinitionTypeBox.Text = "3: Determ table"

            Case 4
                form.DefinitionTypeBox.Text = "4: Sub table"

            Case 5
                form.DefinitionTypeBox.Text = "5: List"

            Case 6
                form.DefinitionTypeBox.Text = "6: List of text"

            Case 7
                form.DefinitionTypeBox.Text = "7: Choice"

            Case 8
                form.DefinitionTypeBox.Text = "8: Intra table"

            Case 9
                form.DefinitionTypeBox.Text = "9: Checkbox"

            Case 10
                form.DefinitionTypeBox.Text = "10: Multi table"

            Case 11
                form.DefinitionTypeBox.Text = "11: Multi choice"

            Case Else
                form.DefinitionTypeBox.Text = m_obj.DefinitionType.ToString
        End Select
    End Sub
End Class
