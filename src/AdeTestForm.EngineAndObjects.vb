' Creates engines through COM license objects, shows each as a root node of ObjectTreeView, and
' runs engine and object methods picked from combo boxes. Every handler reads its target from
' ObjectTreeView.SelectedNode, so which actions apply depends on the type of the selected node.
' AfterSelect hides all panels and lets the node's UpdatePanel show its own, so selecting a newly
' added child node also redraws the form. Parameter fields are shown or hidden by
' AdjustVisibleParameterFields and AdjustObjMethodParamFields whenever a method combo changes, and
' the Execute handlers then read whichever boxes apply.
Imports ADEW
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal

Partial Public Class AdeTestForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates an engine from a license object made from a fixed class ID, then adds it as a root
    ''' node with the in-process flag set to False. The license is released on every path where it
    ''' was created, whether or not the engine was made. A COMException or OutOfMemoryException
    ''' leaves engine Nothing, which leads to the install message below.
    ''' </summary>
    Private Sub NewADE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewADE_CAEngine.Click
        Dim engine As ADEW.CAEngine
        Dim ADEnode As CAEngineTreeNode

        Dim license As ADE.CALicense = Nothing
        Try
            license = CType(Activator.CreateInstance(Marshal.GetTypeFromCLSID(New Guid("C1D8F058-CD72-11D1-AEA4-0040054234B1"))), ADE.CALicense)
            engine = license.NewCAEngine
            If license.ErrorCode <> 0 Then
                Dim errMsg As String = "Could not create a CAEngine because: " + license.ErrorText
                ' Only error code 94 appends the license's OutputBuffer; for any other non-zero
                ' code, just ErrorText is shown.
                If license.ErrorCode = 94 Then
                    errMsg += vbLf + vbLf + "OutputBuffer:" + vbLf + license.OutputBuffer
                End If

                MsgBox(errMsg)
                ' The license is released here because Return skips the release after the Try
                ' block.
                ReleaseComObject(license)
                Return
            End If
        Catch cex As COMException
            engine = Nothing
        Catch oom As OutOfMemoryException
            engine = Nothing
        End Try
        ' Reached on success and after a caught exception; license is Nothing only when
        ' CreateInstance itself failed, so no release is attempted then.
        If license IsNot Nothing Then
            ReleaseComObject(license)
        End If
        If engine Is Nothing Then
            MsgBox("Could not create ADE.CAEngine.  Perhaps ADE is not properly installed.", _
                  MsgBoxStyle.Exclamation, "Error")
            Return
        End If

        ' Asks the engine to monitor this process by its ID; the in-process creation path below
        ' makes no such call.
        engine.MonitorProcess(System.Diagnostics.Process.GetCurrentProcess().Id)
        ADEnode = New CAEngineTreeNode(engine, False, Me)
        ObjectTreeView.Nodes.Add(ADEnode)
        ObjectTreeView.SelectedNode = ADEnode
    End Sub

    ''' <summary>
    ''' Creates an engine from a second class ID and adds it as a root node with the in-process flag
    ''' set to True. Unlike the path above, only COMException is caught and no OutputBuffer is
    ''' shown.
    ''' </summary>
    Private Sub NewADEWButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewADEWButton.Click
        Dim engine As ADEW.CAEngine
        Dim license As ADEW.CALicense = Nothing
        Dim ADEnode As CAEngineTreeNode
        Dim OtherInProcEngineExists As Boolean = False

        ' Walks only the root nodes, which are the engine nodes; if any one has m_bInProcess set,
        ' the Yes/No prompt is shown.
        For Each ADEnode In ObjectTreeView.Nodes
            If ADEnode.m_bInProcess Then OtherInProcEngineExists = True
        Next
        If OtherInProcEngineExists = True Then
            Dim rv As Integer = MsgBox("An in-process instance of ADEW.CAEngine already exists.  The two instances are not indepedent. Are you sure you want to continue?", MsgBoxStyle.YesNo)
            ' Choosing No leaves the tree unchanged and creates nothing.
            If rv = MsgBoxResult.No Then Return
        End If

        Try
            license = CType(Activator.CreateInstance(Marshal.GetTypeFromCLSID(New Guid("560D521B-CD72-11D1-8907-0020AFDD14CB"))), ADEW.CALicense)
            engine = license.NewCAEngine
            If license.ErrorCode <> 0 Then
                MsgBox("Could not create a CAEngine because: " + license.ErrorText)
                ReleaseComObject(license)
                Return
            End If
        Catch cex As COMException
            engine = Nothing
        End Try
        If license IsNot Nothing Then
            ReleaseComObject(license)
        End If
        If engine Is Nothing Then
            MsgBox("Could not create ADEW.CAEngine.  Perhaps ADE is not properly installed.", _
                  MsgBoxStyle.Exclamation, "Error")
            Return
        End If

        ADEnode = New CAEngineTreeNode(engine, True, Me)
        ObjectTreeView.Nodes.Add(ADEnode)
        ObjectTreeView.SelectedNode = ADEnode
    End Sub

    ''' <summary>
    ''' Hides all six detail panels, so that a following UpdatePanel call shows only the panel for
    ''' its own node and no stale panel stays visible.
    ''' </summary>
    Public Sub HidePanels()
        CAEnginePanel.Visible = False
        CAObjectPanel.Visible = False
        CATablePanel.Visible = False
        CAIndexPanel.Visible = False
        CARenderingStylePanel.Visible = False
        ImageView.Visible = False
    End Sub

    Private Sub ObjectTreeView_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles ObjectTreeView.AfterSelect
        ' Each node in the tree is expected to derive from ADETreeNode; the cast throws for any
        ' other node type.
        Dim selectedNode As ADETreeNode = CType(e.Node, ADETreeNode)
        HidePanels()
        selectedNode.UpdatePanel(Me)
    End Sub


    ''' <summary>
    ''' The cast assumes the selected node is an engine node. The panel is redrawn after the command
    ''' so that it shows the engine's new state.
    ''' </summary>
    Private Sub SendButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendButton.Click
        Dim adeNode As CAEngineTreeNode = CType(ObjectTreeView.SelectedNode, CAEngineTreeNode)
        adeNode.m_ade.SendCommand(CommandBox.Text)
        adeNode.UpdatePanel(Me)
    End Sub

    Private Sub SetCurrentModule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCurrentModule.Click
        Dim adeNode As CAEngineTreeNode = CType(ObjectTreeView.SelectedNode, CAEngineTreeNode)
        ' If no object has that name, the current module stays as it was, but the panel is still
        ' refreshed.
        Dim obj As ADEW.CAObject = adeNode.m_ade.GetObjectByName(CurrentModuleBox.Text)
        If obj IsNot Nothing Then
            adeNode.m_ade.CurrentModule = obj
        End If
        adeNode.UpdatePanel(Me)
    End Sub

    Private Sub PhotoCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PhotoCheck.CheckedChanged
        Dim adeNode As CAEngineTreeNode = CType(ObjectTreeView.SelectedNode, CAEngineTreeNode)
        adeNode.m_ade.Photo = PhotoCheck.Checked
        adeNode.UpdatePanel(Me)
    End Sub


    ''' <summary>
    ''' Panels are hidden first so that none keeps showing the node being released; the release
    ''' itself is left to the node.
    ''' </summary>
    Private Sub ReleaseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReleaseButton.Click
        Dim adeNode As ADETreeNode = CType(ObjectTreeView.SelectedNode, ADETreeNode)
        HidePanels()
        adeNode.Release()
    End Sub

    ''' <summary>
    ''' Each engine node keeps at most one log window in m_logWnd. A later click reloads the
    ''' window's text from the engine log and focuses it instead of opening another.
    ''' </summary>
    Private Sub ViewLogButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewLogButton.Click
        Dim caEngineNode As CAEngineTreeNode = CType(ObjectTreeView.SelectedNode, CAEngineTreeNode)
        If caEngineNode.m_logWnd Is Nothing Then
            caEngineNode.m_logWnd = New LogForm(caEngineNode)
            caEngineNode.m_logWnd.LogBox.Text = caEngineNode.m_ade.Log
            caEngineNode.m_logWnd.Show()
        Else
            caEngineNode.m_logWnd.LogBox.Text = caEngineNode.m_ade.Log
            caEngineNode.m_logWnd.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Climbs Parent links from the selected node to the root, and returns the root's engine if the
    ''' root is an engine node, else Nothing. For example, a table node under an object node under
    ''' an engine node goes table, then object, then engine, and that engine's m_ade is returned.
    ''' </summary>
    Public Function AdeEngine() As ADEW.CAEngine
        ' Find the ADE object corresponding to the selected tree view node.
        Dim obj As Object = ObjectTreeView.SelectedNode
        Do
            If (obj.Parent Is Nothing) Then
                Exit Do
            End If
            obj = obj.Parent
        Loop
        If TypeOf obj Is CAEngineTreeNode Then
            AdeEngine = CType(obj, CAEngineTreeNode).m_ade
        Else
            AdeEngine = Nothing
        End If
    End Function

    ''' <summary>
    ''' Returns the engine's ErrorCode for the tree holding the selection, or -1 when the root of
    ''' that tree is not an engine node.
    ''' </summary>
    Public Function ErrorCode() As Integer
        Dim ade As ADEW.CAEngine
        ade = AdeEngine()
        If ade Is Nothing Then
            ErrorCode = -1
        Else
            ErrorCode = ade.ErrorCode
        End If
    End Function

    ''' <summary>
    ''' Maps the chosen engine method to the labels and input kinds of at most two parameters. An
    ''' empty label hides a parameter, and its type picks a text box, the class combo or the Boolean
    ''' control. For example, CreateObject gives param1 "ObjName" in a text box and param2
    ''' "ObjClass", which shows only param2ObjClass for the second parameter.
    ''' </summary>
    Public Sub AdjustVisibleParameterFields()
        Dim param1text As String = ""
        Dim param2text As String = ""
        Dim param2type As String = "String"
        Dim param1type As String = "String"

        Select Case MethodBox.Text
            Case "DeleteObject" : param1text = "ObjName"
            Case "GetObjectByName" : param1text = "ObjName"
            Case "CreateObject" : param1text = "ObjName" : param2text = "ObjClass" : param2type = "ObjClass"
            Case "CreateModel" : param1text = "ModelName"
            Case "OpenModel" : param1text = "FileSpec"
            Case "SaveModel" : param1text = "FileSpec"
            Case "AddModule" : param1text = "FileSpec" : param2text = "Merge" : param2type = "Boolean"
            Case "ReadScript" : param1text = "FileSpec"
            Case "SaveModuleFile" : param1text = "ModuleName" : param2text = "FileSpec"
            ' Both labels stay empty, so every parameter control below is hidden.
            Case "CloseModel", "ResetError" ' No arguments

            ' An unknown name still reaches the visibility code below with both parameters hidden.
            Case Else
                MsgBox("Unknown method: " + MethodBox.Text, MsgBoxStyle.Exclamation, "Something's wrong")
        End Select

        param1label.Visible = param1text <> ""
        param1label.Text = param1text
        param1box.Visible = (param1text <> "" And param1type = "String")
        param1Objects.Items.Clear()
        If param1type = "Object" Then
            Dim once As Boolean = False
            Dim childNode As ADETreeNode
            For Each childNode In ObjectTreeView.SelectedNode.Nodes
                param1Objects.Items.Add(childNode)
                once = True
            Next
            param1Objects.Visible = True
            If once Then
                param1Objects.SelectedIndex = 0
            End If
        Else
            param1Objects.Visible = False
        End If

        param2label.Visible = param2text <> ""
        param2label.Text = param2text
        ' param2box shows only for a named String parameter; for Boolean or ObjClass, the matching
        ' special control shows instead.
        param2box.Visible = (param2type = "String" And param2text <> "")
        param2ObjClass.Visible = (param2type = "ObjClass")
        Param2Boolean.Visible = (param2type = "Boolean")
    End Sub

    Private Sub MethodBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MethodBox.SelectedIndexChanged
        AdjustVisibleParameterFields()
    End Sub

    ''' <summary>
    ''' Runs the method chosen in MethodBox on the selected engine node and stores a text form of
    ''' the result in the node's m_lastReturnValue. Methods with no return value leave rv Nothing.
    ''' Methods that yield an object add a CAObjectTreeNode under the engine node and select it.
    ''' </summary>
    Private Sub ExecuteCAEngineMethod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExecuteCAEngineMethod.Click

        Dim rv As String = Nothing


        Dim adeNode As CAEngineTreeNode = CType(ObjectTreeView.SelectedNode, CAEngineTreeNode)
        Dim engine As ADEW.CAEngine = adeNode.m_ade
        Dim param1 As String = param1box.Text

        Select Case MethodBox.Text
            Case "DeleteObject"
                Dim obj As ADEW.CAObject = engine.GetObjectByName(param1)
                ' rv stays "Not found" when no object matches param1, and DeleteObject is then not
                ' called.
                rv = "Not found"
                If obj IsNot Nothing Then
                    Dim childNode As CAObjectTreeNode
                    ' All children of the engine node must be CAObjectTreeNode. Nodes are compared
                    ' against obj before DeleteObject runs, while obj can still be read. A copy of
                    ' the node list is walked, so that removing a node skips none after it.
                    For Each childNode In New ArrayList(adeNode.Nodes)
                        ' Matches on both Name and ClassType, so every node for the object is
                        ' removed, including duplicates added by repeated GetObjectByName calls.
                        If childNode.m_obj.Name = obj.Name And childNode.m_obj.ClassType = obj.ClassType Then
                            childNode.Remove()
                        End If
                    Next
                    rv = engine.DeleteObject(obj)
                End If

            Case "CreateObject"
                ' The class comes from param2ObjClass, which AdjustVisibleParameterFields shows
                ' only for CreateObject.
                Dim obj As ADEW.CAObject = engine.CreateObject(param1, param2ObjClass.Text)
                rv = "Nothing"
                If obj IsNot Nothing Then
                    rv = "CAObject[" + obj.Name + "]"
                    Dim objNode As New CAObjectTreeNode(obj)
                    adeNode.Nodes.Add(objNode)
                    ' Selecting the new node raises AfterSelect, which shows the object panel; the
                    ' UpdatePanel at the end then draws that node again.
                    ObjectTreeView.SelectedNode = objNode
                End If

            Case "GetObjectByName"
                Dim obj As ADEW.CAObject = engine.GetObjectByName(param1)
                rv = "Nothing"
                If obj IsNot Nothing Then
                    rv = "CAObject[" + obj.Name + "]"
                    ' A new node is added on each call, even when the tree already has one for the
                    ' same object.
                    Dim objNode As New CAObjectTreeNode(obj)
                    adeNode.Nodes.Add(objNode)
                    ObjectTreeView.SelectedNode = objNode
                End If

            Case "AddModule"
                ' Only the exact text "True" gives a merge; any other text gives False.
                Dim merge As Boolean = (Param2Boolean.Text = "True")
                rv = engine.AddModule(param1, merge)

            Case "CloseModel"
                engine.CloseModel()

            Case "CreateModel"
                rv = "False"
                ' The Boolean result is turned into the text "True" or "False" so that it can be
                ' stored in the String m_lastReturnValue.
                If engine.CreateModel(param1) Then rv = "True"

            Case "OpenModel"
                rv = engine.OpenModel(param1)

            Case "ResetError"
                engine.ResetError()

            Case "ReadScript"
                engine.ReadScript(param1)

            Case "SaveModel"
                engine.SaveModel(param1)

            Case "SaveModuleFile" ' Save one module into a model file given by the second parameter
                rv = "False"
                If engine.SaveModuleFile(param1, param2box.Text) Then rv = "True"

            Case Else
                MsgBox("Unknown method: " + MethodBox.Text, MsgBoxStyle.Exclamation, "Something's wrong")

        End Select
        ' Stored even when rv is Nothing, which replaces any earlier result for this engine.
        adeNode.m_lastReturnValue = rv
        HidePanels()

        ' The selection may now be a new object node rather than the engine node, so it is read
        ' again and that node's own panel is drawn.
        Dim currentNode As ADETreeNode = CType(ObjectTreeView.SelectedNode, ADETreeNode)
        If currentNode IsNot Nothing Then currentNode.UpdatePanel(Me)
    End Sub

    Private Sub ResultTypeCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResultTypeCombo.SelectedIndexChanged
        ' CType gives Nothing only when no node is selected; a selected node of another type
        ' throws instead.
        Dim caObjectNode As CAObjectTreeNode = CType(ObjectTreeView.SelectedNode, CAObjectTreeNode)
        If caObjectNode IsNot Nothing Then
            ' The combo index is written as the ResultType, so the order of the combo items must
            ' follow the engine's numbering of result types.
            caObjectNode.m_obj.ResultType = CShort(ResultTypeCombo.SelectedIndex)
            caObjectNode.UpdatePanel(Me)
        End If
    End Sub

    Private Sub ClassTypeCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClassTypeCombo.SelectedIndexChanged
        Dim caObjectNode As CAObjectTreeNode = CType(ObjectTreeView.SelectedNode, CAObjectTreeNode)
        If caObjectNode IsNot Nothing Then
            caObjectNode.m_obj.ClassType = ClassTypeCombo.Text
            caObjectNode.UpdatePanel(Me)
        End If
    End Sub

    Private Sub EvaluationTimeLimitBox_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EvaluationTimeLimitBox.ValueChanged
        Dim caObjectNode As CAObjectTreeNode = CType(ObjectTreeView.SelectedNode, CAObjectTreeNode)
        If caObjectNode IsNot Nothing Then
            ' Convert.ToInt32 rounds a fractional value to the nearest even integer, so 2.5
            ' becomes 2 and 3.5 becomes 4.
            caObjectNode.m_obj.MethodEvaluationTimeLimit = Convert.ToInt32(EvaluationTimeLimitBox.Value)
            caObjectNode.UpdatePanel(Me)
        End If
    End Sub

    Private Sub RenameButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameButton.Click
        Dim newName As String = ObjectNameBox.Text
        Dim caObjectNode As CAObjectTreeNode = CType(ObjectTreeView.SelectedNode, CAObjectTreeNode)
        caObjectNode.m_obj.Name = newName
        ' The node text is rebuilt in the same "CAObject[name]" form used when object nodes are
        ' created, so the tree shows the new name.
        caObjectNode.Text = "CAObject[" + newName + "]"
        caObjectNode.UpdatePanel(Me)
    End Sub

    ''' <summary>
    ''' Follows the same pattern as AdjustVisibleParameterFields, but for object methods: the labels
    ''' name the parameters, and the List type swaps the single-line box for the multi-line
    ''' objParam1BoxList. Unlike the engine version, an unknown method gets no message, and both
    ''' parameters are simply hidden.
    ''' </summary>
    Private Sub AdjustObjMethodParamFields()
        Dim param1text As String = ""
        Dim param1type As String = "String"
        Dim param2text As String = ""

        Select Case ObjMethodCombo.Text
            Case "GetAttribute"
                param1text = "AttributeName"
            Case "SetAttribute"
                param1text = "AttributeName"
                param2text = "AttributeValue"
            Case "CreateDefTable"
                param1type = "List"
                param1text = "IndexList" + vbCrLf + "(one name per line)"
            Case "DefTable", "Result", "ResultTable" ' No arguments
            Case "Evaluate"
                param1text = "Expression"
            Case "PictureToFile"
                param1text = "FileName"
                param2text = "Mimetype"
            Case "PictureToStream"
                ' PictureToStream uses only the second parameter, so param1 stays hidden while the
                ' Mimetype box shows.
                param2text = "Mimetype"
        End Select

        ObjParam1Label.Visible = param1text <> ""
        ObjParam1Label.Text = param1text
        ObjParam1Box.Visible = (param1text <> "" And param1type = "String")
        objParam1BoxList.Visible = (param1type = "List")
        ObjParam2Label.Visible = param2text <> ""
        ObjParam2Label.Text = param2text
        ObjParam2Box.Visible = param2text <> ""
    End Sub

    Private Sub ObjMethodCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObjMethodCombo.SelectedIndexChanged
        AdjustObjMethodParamFields()
    End Sub

    ' Simplistic function that returns x.ToString(), except if x is a CAPicture
    Private Function VariantToText(ByVal x As Object, ByVal methodName As String) As String
        ' A CAPicture is also passed to DoCAPictureToStream as "image/png" together with
        ' methodName. Only the placeholder text is returned for display.
        If x Is Nothing Or IsDBNull(x) Then
            VariantToText = "«null»"
        ElseIf TypeOf (x) Is CAPicture Then
            VariantToText = "[CAPicture]"
            DoCAPictureToStream(CType(x, CAPicture), "image/png", methodName)
        Else
            VariantToText = x.ToString
        End If
    End Function

    ''' <summary>
    ''' Runs the chosen object method on the selected object node. A method that returns a CATable
    ''' adds a CATableTreeNode child and selects it, then returns early because AfterSelect draws
    ''' the table's panel. Other methods write their result to ObjResValBox, and the object panel is
    ''' then refreshed.
    ''' </summary>
    Private Sub ObjExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObjExecute.Click
        Dim param1 As String = ObjParam1Box.Text
        Dim param2 As String = ObjParam2Box.Text

        Dim objNode As CAObjectTreeNode = CType(ObjectTreeView.SelectedNode, CAObjectTreeNode)
        Dim obj As ADEW.CAObject = objNode.m_obj
        Dim tabularResult As Boolean
        Dim tableResult As ADEW.CATable = Nothing
        Dim wantUpdate As Boolean = True

        Select Case ObjMethodCombo.Text
            Case "DefTable"
                tableResult = obj.DefTable()
                ObjResValBox.Text = ""
                ' tabularResult is True only for DefTable, and it is passed to the table node's
                ' constructor.
                tabularResult = True

            Case "ResultTable"
                tableResult = obj.ResultTable()
                tabularResult = False
                ObjResValBox.Text = ""

            Case "Evaluate"
                tabularResult = False
                tableResult = obj.Evaluate(param1)
                ObjResValBox.Text = ""

            Case "CreateDefTable"
                ' Each line of the multi-line box is one index name, as its label says; an empty
                ' box passes an empty array.
                If obj.CreateDefTable(objParam1BoxList.Lines) Then
                    ObjResValBox.Text = "True"
                Else
                    ObjResValBox.Text = "False"
                End If

            Case "Result"
                ObjResValBox.Text = VariantToText(obj.Result(), ObjMethodCombo.Text)

            Case "GetAttribute"
                ObjResValBox.Text = VariantToText(obj.GetAttribute(param1), ObjMethodCombo.Text)

            Case "PictureToFile"
                ' The picture helpers set ObjResValBox themselves and may add and select an image
                ' node.
                DoPictureToFile(obj, param1, param2)

            Case "PictureToStream"
                DoPictureToStream(obj, param2)

            Case "SetAttribute"
                ObjResValBox.Text = CStr(obj.SetAttribute(param1, param2))
        End Select

        ' DefTable, ResultTable and Evaluate return a table; when the table is Nothing, control
        ' falls through to the panel refresh instead.
        If tableResult IsNot Nothing Then
            Dim tableNode As New CATableTreeNode(tableResult, tabularResult)
            objNode.Nodes.Add(tableNode)
            ObjectTreeView.SelectedNode = tableNode
            Return
        End If

        If wantUpdate Then objNode.UpdatePanel(Me)
    End Sub

    ''' <summary>
    ''' Asks the object to write its picture to filename in mimeType and shows the Boolean result.
    ''' On success, the file is loaded back as a Bitmap into a new ImageViewNode, which is added
    ''' under the selected node and selected. The written file must be in a format Bitmap.FromFile
    ''' can read, or loading throws.
    ''' </summary>
    Private Function DoPictureToFile(ByVal obj As ADEW.CAObject, ByVal filename As String, ByVal mimeType As String) As Boolean
        ' Demonstration of ADEW.CAObject.PictureToFile()
        Dim rv As Boolean = obj.PictureToFile(filename, mimeType)
        ObjResValBox.Text = rv.ToString()

        If rv = True Then
            ' The file should now exist.
            Dim imageNode As New ImageViewNode(System.Drawing.Bitmap.FromFile(filename))
            imageNode.Text = "Picture: " + filename
            ObjectTreeView.SelectedNode.Nodes.Add(imageNode)
            ObjectTreeView.SelectedNode = imageNode
        End If
        DoPictureToFile = rv
    End Function


    ''' <summary>
    ''' Follows the same flow as DoPictureToFile, but for a table's graph, and labels the image node
    ''' "Image :" instead of "Picture:".
    ''' </summary>
    Private Function DoGraphToFile(ByVal obj As ADEW.CATable, ByVal filename As String, ByVal mimeType As String) As Boolean
        ' Demonstration of ADEW.CATable.GraphToFile()
        Dim rv As Boolean = obj.GraphToFile(filename, mimeType)
        ErrorCode()
        ObjResValBox.Text = rv.ToString()

        If rv = True Then
            ' The file should now exist.
            Dim imageNode As New ImageViewNode(System.Drawing.Bitmap.FromFile(filename))
            imageNode.Text = "Image : " + filename
            ObjectTreeView.SelectedNode.Nodes.Add(imageNode)
            ObjectTreeView.SelectedNode = imageNode
        End If
        DoGraphToFile = rv
    End Function

End Class
