Partial Public Class AdeTestForm
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ObjectTreeView = New System.Windows.Forms.TreeView
        Me.Label1 = New System.Windows.Forms.Label
        Me.NewADE_CAEngine = New System.Windows.Forms.Button
        Me.CAEnginePanel = New System.Windows.Forms.Panel
        Me.MaxMemoryLimitBox = New System.Windows.Forms.NumericUpDown
        Me.MaxMemoryLimitLabel = New System.Windows.Forms.Label
        Me.DefaultEvaluationTimeLimitBox = New System.Windows.Forms.NumericUpDown
        Me.DefaultEvaluationTimeLimitLabel = New System.Windows.Forms.Label
        Me.DefaultDefTabRenderingStyleButton = New System.Windows.Forms.Button
        Me.DefaultRenderingStyleButton = New System.Windows.Forms.Button
        Me.MethodRetValBox = New System.Windows.Forms.TextBox
        Me.MethodRetValLabel = New System.Windows.Forms.Label
        Me.param1Objects = New System.Windows.Forms.ComboBox
        Me.Param2Boolean = New System.Windows.Forms.ComboBox
        Me.param2ObjClass = New System.Windows.Forms.ComboBox
        Me.ExecuteCAEngineMethod = New System.Windows.Forms.Button
        Me.param2box = New System.Windows.Forms.TextBox
        Me.param2label = New System.Windows.Forms.Label
        Me.param1box = New System.Windows.Forms.TextBox
        Me.param1label = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.MethodBox = New System.Windows.Forms.ComboBox
        Me.ReleaseButton = New System.Windows.Forms.Button
        Me.SetCurrentModule = New System.Windows.Forms.Button
        Me.CurrentModuleBox = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ViewLogButton = New System.Windows.Forms.Button
        Me.SendButton = New System.Windows.Forms.Button
        Me.CommandBox = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.OutputBufferBox = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.PhotoCheck = New System.Windows.Forms.CheckBox
        Me.ErrorTextBox = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ErrorCodeBox = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.CAIndexPanel = New System.Windows.Forms.Panel
        Me.IndexRelease = New System.Windows.Forms.Button
        Me.GetValueByNumberButton = New System.Windows.Forms.Button
        Me.GetNumberByValueButton = New System.Windows.Forms.Button
        Me.IndexValueBox = New System.Windows.Forms.TextBox
        Me.IndexPositionBox = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.IndexRenameButton = New System.Windows.Forms.Button
        Me.IndexNameBox = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.IndexElementsBox = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.CAIndexLabel = New System.Windows.Forms.Label
        Me.CARenderingStylePanel = New System.Windows.Forms.Panel
        Me.NewLineAsCRLFCheckbox = New System.Windows.Forms.CheckBox
        Me.PictureAsTextCheckbox = New System.Windows.Forms.CheckBox
        Me.CARenderingStylePanelLabel = New System.Windows.Forms.Label
        Me.ReferenceAsTextCheckbox = New System.Windows.Forms.CheckBox
        Me.HandleFormatGroup = New System.Windows.Forms.GroupBox
        Me.VarTermSentenceCaseRadio = New System.Windows.Forms.RadioButton
        Me.VarTermTitleRadio = New System.Windows.Forms.RadioButton
        Me.VarTermIdentRadio = New System.Windows.Forms.RadioButton
        Me.VarTermCAObjectRadio = New System.Windows.Forms.RadioButton
        Me.ReleaseRSButton = New System.Windows.Forms.Button
        Me.StringQuotesGroup = New System.Windows.Forms.GroupBox
        Me.DoubleQuoteRadio = New System.Windows.Forms.RadioButton
        Me.SingleQuoteRadio = New System.Windows.Forms.RadioButton
        Me.NoQuotesRadio = New System.Windows.Forms.RadioButton
        Me.FullPrecisionCheckbox = New System.Windows.Forms.CheckBox
        Me.NumberAsTextCheckbox = New System.Windows.Forms.CheckBox
        Me.GeneralExpressionCheckbox = New System.Windows.Forms.CheckBox
        Me.CATablePanel = New System.Windows.Forms.Panel
        Me.GraphWithStoredPivotCheckbox = New System.Windows.Forms.CheckBox
        Me.mimeLabel = New System.Windows.Forms.Label
        Me.ValueLabel = New System.Windows.Forms.Label
        Me.RenderingStyleButton = New System.Windows.Forms.Button
        Me.MimeType = New System.Windows.Forms.TextBox
        Me.SubscriptButton = New System.Windows.Forms.Button
        Me.SliceButton = New System.Windows.Forms.Button
        Me.UpdateButton = New System.Windows.Forms.Button
        Me.CATableRetValBox = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.GetIndexObjectButton = New System.Windows.Forms.Button
        Me.SetIndexOrderDown = New System.Windows.Forms.Button
        Me.IndexOrderUp = New System.Windows.Forms.Button
        Me.TableExecuteButton = New System.Windows.Forms.Button
        Me.TableMethodCombo = New System.Windows.Forms.ComboBox
        Me.TableReleaseButton = New System.Windows.Forms.Button
        Me.TableTypeBox = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.ValueBox = New System.Windows.Forms.TextBox
        Me.TableGrid = New System.Windows.Forms.DataGrid
        Me.TableGridStyle = New System.Windows.Forms.DataGridTableStyle
        Me.IndexColumn = New System.Windows.Forms.DataGridTextBoxColumn
        Me.PositionColumn = New System.Windows.Forms.DataGridTextBoxColumn
        Me.NumDimsBox = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.CAObjectPanel = New System.Windows.Forms.Panel
        Me.DefinitionTypeBox = New System.Windows.Forms.TextBox
        Me.DefinitionTypeLabel = New System.Windows.Forms.Label
        Me.EvaluationTimeLimitBox = New System.Windows.Forms.NumericUpDown
        Me.EvalTimeLimitMsLabel = New System.Windows.Forms.Label
        Me.EvaluationTimeLimitLabel = New System.Windows.Forms.Label
        Me.objParam1BoxList = New System.Windows.Forms.TextBox
        Me.ReleaseObjButton = New System.Windows.Forms.Button
        Me.ObjResValBox = New System.Windows.Forms.TextBox
        Me.ObjRetVal = New System.Windows.Forms.Label
        Me.ObjParam2Box = New System.Windows.Forms.TextBox
        Me.ObjParam2Label = New System.Windows.Forms.Label
        Me.ObjParam1Box = New System.Windows.Forms.TextBox
        Me.ObjExecute = New System.Windows.Forms.Button
        Me.ObjParam1Label = New System.Windows.Forms.Label
        Me.ObjMethodCombo = New System.Windows.Forms.ComboBox
        Me.RenameButton = New System.Windows.Forms.Button
        Me.ResultTypeCombo = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.ObjectNameBox = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.ClassTypeCombo = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.CAObjectLabel = New System.Windows.Forms.Label
        Me.NewADEWButton = New System.Windows.Forms.Button
        Me.ImageView = New System.Windows.Forms.Panel
        Me.CloseImageButton = New System.Windows.Forms.Button
        Me.ImageBox = New System.Windows.Forms.PictureBox
        Me.DateTimeAsRealCheckBox = New System.Windows.Forms.CheckBox
        Me.CAEnginePanel.SuspendLayout()
        CType(Me.MaxMemoryLimitBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DefaultEvaluationTimeLimitBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CAIndexPanel.SuspendLayout()
        Me.CARenderingStylePanel.SuspendLayout()
        Me.HandleFormatGroup.SuspendLayout()
        Me.StringQuotesGroup.SuspendLayout()
        Me.CATablePanel.SuspendLayout()
        CType(Me.TableGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CAObjectPanel.SuspendLayout()
        CType(Me.EvaluationTimeLimitBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ImageView.SuspendLayout()
        CType(Me.ImageBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ObjectTreeView
        '
        Me.ObjectTreeView.Location = New System.Drawing.Point(24, 80)
        Me.ObjectTreeView.Name = "ObjectTreeView"
        Me.ObjectTreeView.Size = New System.Drawing.Size(328, 453)
        Me.ObjectTreeView.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "ADE Objects:"
        '
        'NewADE_CAEngine
        '
        Me.NewADE_CAEngine.Location = New System.Drawing.Point(32, 16)
        Me.NewADE_CAEngine.Name = "NewADE_CAEngine"
        Me.NewADE_CAEngine.Size = New System.Drawing.Size(128, 23)
        Me.NewADE_CAEngine.TabIndex = 2
        Me.NewADE_CAEngine.Text = "New ADE.CAEngine"
        '
        'CAEnginePanel
        '
        Me.CAEnginePanel.Controls.Add(Me.MaxMemoryLimitBox)
        Me.CAEnginePanel.Controls.Add(Me.MaxMemoryLimitLabel)
        Me.CAEnginePanel.Controls.Add(Me.DefaultEvaluationTimeLimitBox)
        Me.CAEnginePanel.Controls.Add(Me.DefaultEvaluationTimeLimitLabel)
        Me.CAEnginePanel.Controls.Add(Me.DefaultDefTabRenderingStyleButton)
        Me.CAEnginePanel.Controls.Add(Me.DefaultRenderingStyleButton)
        Me.CAEnginePanel.Controls.Add(Me.MethodRetValBox)
        Me.CAEnginePanel.Controls.Add(Me.MethodRetValLabel)
        Me.CAEnginePanel.Controls.Add(Me.param1Objects)
        Me.CAEnginePanel.Controls.Add(Me.Param2Boolean)
        Me.CAEnginePanel.Controls.Add(Me.param2ObjClass)
        Me.CAEnginePanel.Controls.Add(Me.ExecuteCAEngineMethod)
        Me.CAEnginePanel.Controls.Add(Me.param2box)
        Me.CAEnginePanel.Controls.Add(Me.param2label)
        Me.CAEnginePanel.Controls.Add(Me.param1box)
        Me.CAEnginePanel.Controls.Add(Me.param1label)
        Me.CAEnginePanel.Controls.Add(Me.Label8)
        Me.CAEnginePanel.Controls.Add(Me.MethodBox)
        Me.CAEnginePanel.Controls.Add(Me.ReleaseButton)
        Me.CAEnginePanel.Controls.Add(Me.SetCurrentModule)
        Me.CAEnginePanel.Controls.Add(Me.CurrentModuleBox)
        Me.CAEnginePanel.Controls.Add(Me.Label6)
        Me.CAEnginePanel.Controls.Add(Me.ViewLogButton)
        Me.CAEnginePanel.Controls.Add(Me.SendButton)
        Me.CAEnginePanel.Controls.Add(Me.CommandBox)
        Me.CAEnginePanel.Controls.Add(Me.Label7)
        Me.CAEnginePanel.Controls.Add(Me.OutputBufferBox)
        Me.CAEnginePanel.Controls.Add(Me.Label5)
        Me.CAEnginePanel.Controls.Add(Me.PhotoCheck)
        Me.CAEnginePanel.Controls.Add(Me.ErrorTextBox)
        Me.CAEnginePanel.Controls.Add(Me.Label4)
        Me.CAEnginePanel.Controls.Add(Me.ErrorCodeBox)
        Me.CAEnginePanel.Controls.Add(Me.Label3)
        Me.CAEnginePanel.Controls.Add(Me.Label2)
        Me.CAEnginePanel.Location = New System.Drawing.Point(372, 12)
        Me.CAEnginePanel.Name = "CAEnginePanel"
        Me.CAEnginePanel.Size = New System.Drawing.Size(408, 524)
        Me.CAEnginePanel.TabIndex = 3
        Me.CAEnginePanel.Visible = False
        '
        'MaxMemoryLimitBox
        '
        Me.MaxMemoryLimitBox.Increment = New Decimal(New Integer() {500, 0, 0, 0})
        Me.MaxMemoryLimitBox.Location = New System.Drawing.Point(179, 97)
        Me.MaxMemoryLimitBox.Maximum = New Decimal(New Integer() {2000000000, 0, 0, 0})
        Me.MaxMemoryLimitBox.Name = "MaxMemoryLimitBox"
        Me.MaxMemoryLimitBox.Size = New System.Drawing.Size(120, 20)
        Me.MaxMemoryLimitBox.TabIndex = 41
        Me.MaxMemoryLimitBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MaxMemoryLimitBox.ThousandsSeparator = True
        '
        'MaxMemoryLimitLabel
        '
        Me.MaxMemoryLimitLabel.AutoSize = True
        Me.MaxMemoryLimitLabel.Location = New System.Drawing.Point(63, 98)
        Me.MaxMemoryLimitLabel.Name = "MaxMemoryLimitLabel"
        Me.MaxMemoryLimitLabel.Size = New System.Drawing.Size(113, 13)
        Me.MaxMemoryLimitLabel.TabIndex = 40
        Me.MaxMemoryLimitLabel.Text = "MaxMemoryLimit (MB):"
        '
        'DefaultEvaluationTimeLimitBox
        '
        Me.DefaultEvaluationTimeLimitBox.Increment = New Decimal(New Integer() {500, 0, 0, 0})
        Me.DefaultEvaluationTimeLimitBox.Location = New System.Drawing.Point(179, 74)
        Me.DefaultEvaluationTimeLimitBox.Maximum = New Decimal(New Integer() {2000000000, 0, 0, 0})
        Me.DefaultEvaluationTimeLimitBox.Name = "DefaultEvaluationTimeLimitBox"
        Me.DefaultEvaluationTimeLimitBox.Size = New System.Drawing.Size(120, 20)
        Me.DefaultEvaluationTimeLimitBox.TabIndex = 39
        Me.DefaultEvaluationTimeLimitBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.DefaultEvaluationTimeLimitBox.ThousandsSeparator = True
        '
        'DefaultEvaluationTimeLimitLabel
        '
        Me.DefaultEvaluationTimeLimitLabel.AutoSize = True
        Me.DefaultEvaluationTimeLimitLabel.Location = New System.Drawing.Point(16, 78)
        Me.DefaultEvaluationTimeLimitLabel.Name = "DefaultEvaluationTimeLimitLabel"
        Me.DefaultEvaluationTimeLimitLabel.Size = New System.Drawing.Size(160, 13)
        Me.DefaultEvaluationTimeLimitLabel.TabIndex = 38
        Me.DefaultEvaluationTimeLimitLabel.Text = "DefaultEvaluationTimeLimit (ms):"
        '
        'DefaultDefTabRenderingStyleButton
        '
        Me.DefaultDefTabRenderingStyleButton.Location = New System.Drawing.Point(176, 458)
        Me.DefaultDefTabRenderingStyleButton.Name = "DefaultDefTabRenderingStyleButton"
        Me.DefaultDefTabRenderingStyleButton.Size = New System.Drawing.Size(121, 41)
        Me.DefaultDefTabRenderingStyleButton.TabIndex = 36
        Me.DefaultDefTabRenderingStyleButton.Text = "Default DefTable Rendering Style"
        Me.DefaultDefTabRenderingStyleButton.UseVisualStyleBackColor = True
        '
        'DefaultRenderingStyleButton
        '
        Me.DefaultRenderingStyleButton.Location = New System.Drawing.Point(36, 458)
        Me.DefaultRenderingStyleButton.Name = "DefaultRenderingStyleButton"
        Me.DefaultRenderingStyleButton.Size = New System.Drawing.Size(118, 42)
        Me.DefaultRenderingStyleButton.TabIndex = 35
        Me.DefaultRenderingStyleButton.Text = "Default Rendering Style"
        Me.DefaultRenderingStyleButton.UseVisualStyleBackColor = True
        '
        'MethodRetValBox
        '
        Me.MethodRetValBox.Location = New System.Drawing.Point(176, 424)
        Me.MethodRetValBox.Name = "MethodRetValBox"
        Me.MethodRetValBox.ReadOnly = True
        Me.MethodRetValBox.Size = New System.Drawing.Size(232, 20)
        Me.MethodRetValBox.TabIndex = 34
        '
        'MethodRetValLabel
        '
        Me.MethodRetValLabel.Location = New System.Drawing.Point(16, 426)
        Me.MethodRetValLabel.Name = "MethodRetValLabel"
        Me.MethodRetValLabel.Size = New System.Drawing.Size(160, 16)
        Me.MethodRetValLabel.TabIndex = 33
        Me.MethodRetValLabel.Text = "Previous method call returned:"
        '
        'param1Objects
        '
        Me.param1Objects.Location = New System.Drawing.Point(168, 357)
        Me.param1Objects.Name = "param1Objects"
        Me.param1Objects.Size = New System.Drawing.Size(184, 21)
        Me.param1Objects.TabIndex = 32
        Me.param1Objects.Visible = False
        '
        'Param2Boolean
        '
        Me.Param2Boolean.Items.AddRange(New Object() {"False", "True"})
        Me.Param2Boolean.Location = New System.Drawing.Point(168, 383)
        Me.Param2Boolean.Name = "Param2Boolean"
        Me.Param2Boolean.Size = New System.Drawing.Size(72, 21)
        Me.Param2Boolean.TabIndex = 31
        Me.Param2Boolean.Text = "False"
        Me.Param2Boolean.Visible = False
        '
        'param2ObjClass
        '
        Me.param2ObjClass.Items.AddRange(New Object() {"Decision", "Variable", "Chance", "Constant", "Index", "Module", "Objective", "Determ", "Alias", "Formnode"})
        Me.param2ObjClass.Location = New System.Drawing.Point(168, 383)
        Me.param2ObjClass.Name = "param2ObjClass"
        Me.param2ObjClass.Size = New System.Drawing.Size(121, 21)
        Me.param2ObjClass.TabIndex = 30
        Me.param2ObjClass.Text = "Variable"
        Me.param2ObjClass.Visible = False
        '
        'ExecuteCAEngineMethod
        '
        Me.ExecuteCAEngineMethod.Location = New System.Drawing.Point(216, 314)
        Me.ExecuteCAEngineMethod.Name = "ExecuteCAEngineMethod"
        Me.ExecuteCAEngineMethod.Size = New System.Drawing.Size(104, 23)
        Me.ExecuteCAEngineMethod.TabIndex = 29
        Me.ExecuteCAEngineMethod.Text = "Execute Method"
        '
        'param2box
        '
        Me.param2box.Location = New System.Drawing.Point(168, 383)
        Me.param2box.Name = "param2box"
        Me.param2box.Size = New System.Drawing.Size(184, 20)
        Me.param2box.TabIndex = 26
        Me.param2box.Visible = False
        '
        'param2label
        '
        Me.param2label.Location = New System.Drawing.Point(72, 385)
        Me.param2label.Name = "param2label"
        Me.param2label.Size = New System.Drawing.Size(88, 16)
        Me.param2label.TabIndex = 25
        Me.param2label.Text = "param2"
        Me.param2label.Visible = False
        '
        'param1box
        '
        Me.param1box.Location = New System.Drawing.Point(168, 355)
        Me.param1box.Name = "param1box"
        Me.param1box.Size = New System.Drawing.Size(184, 20)
        Me.param1box.TabIndex = 24
        Me.param1box.Visible = False
        '
        'param1label
        '
        Me.param1label.Location = New System.Drawing.Point(72, 357)
        Me.param1label.Name = "param1label"
        Me.param1label.Size = New System.Drawing.Size(88, 16)
        Me.param1label.TabIndex = 23
        Me.param1label.Text = "param1"
        Me.param1label.Visible = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 317)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 16)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Method:"
        '
        'MethodBox
        '
        Me.MethodBox.Items.AddRange(New Object() {"AddModule", "CloseModel", "CreateObject", "CreateModel", "DeleteObject", "ResetError", "GetObjectByName", "OpenModel", "ReadScript", "SaveModel", "SaveModuleFile"})
        Me.MethodBox.Location = New System.Drawing.Point(80, 315)
        Me.MethodBox.Name = "MethodBox"
        Me.MethodBox.Size = New System.Drawing.Size(121, 21)
        Me.MethodBox.TabIndex = 21
        Me.MethodBox.Text = "CreateModel"
        '
        'ReleaseButton
        '
        Me.ReleaseButton.Location = New System.Drawing.Point(328, 498)
        Me.ReleaseButton.Name = "ReleaseButton"
        Me.ReleaseButton.Size = New System.Drawing.Size(75, 23)
        Me.ReleaseButton.TabIndex = 17
        Me.ReleaseButton.Text = "Release"
        '
        'SetCurrentModule
        '
        Me.SetCurrentModule.Location = New System.Drawing.Point(264, 118)
        Me.SetCurrentModule.Name = "SetCurrentModule"
        Me.SetCurrentModule.Size = New System.Drawing.Size(40, 23)
        Me.SetCurrentModule.TabIndex = 16
        Me.SetCurrentModule.Text = "Set"
        '
        'CurrentModuleBox
        '
        Me.CurrentModuleBox.Location = New System.Drawing.Point(96, 119)
        Me.CurrentModuleBox.Name = "CurrentModuleBox"
        Me.CurrentModuleBox.Size = New System.Drawing.Size(160, 20)
        Me.CurrentModuleBox.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 121)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 16)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "CurrentModule:"
        '
        'ViewLogButton
        '
        Me.ViewLogButton.Location = New System.Drawing.Point(16, 246)
        Me.ViewLogButton.Name = "ViewLogButton"
        Me.ViewLogButton.Size = New System.Drawing.Size(75, 23)
        Me.ViewLogButton.TabIndex = 13
        Me.ViewLogButton.Text = "View Log"
        '
        'SendButton
        '
        Me.SendButton.Location = New System.Drawing.Point(328, 281)
        Me.SendButton.Name = "SendButton"
        Me.SendButton.Size = New System.Drawing.Size(56, 23)
        Me.SendButton.TabIndex = 12
        Me.SendButton.Text = "Send"
        '
        'CommandBox
        '
        Me.CommandBox.Location = New System.Drawing.Point(64, 281)
        Me.CommandBox.Name = "CommandBox"
        Me.CommandBox.Size = New System.Drawing.Size(256, 20)
        Me.CommandBox.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 281)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 16)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Command:"
        '
        'OutputBufferBox
        '
        Me.OutputBufferBox.Location = New System.Drawing.Point(24, 158)
        Me.OutputBufferBox.Multiline = True
        Me.OutputBufferBox.Name = "OutputBufferBox"
        Me.OutputBufferBox.ReadOnly = True
        Me.OutputBufferBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.OutputBufferBox.Size = New System.Drawing.Size(384, 80)
        Me.OutputBufferBox.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 142)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "OutputBuffer:"
        '
        'PhotoCheck
        '
        Me.PhotoCheck.Location = New System.Drawing.Point(96, 250)
        Me.PhotoCheck.Name = "PhotoCheck"
        Me.PhotoCheck.Size = New System.Drawing.Size(56, 16)
        Me.PhotoCheck.TabIndex = 5
        Me.PhotoCheck.Text = "Photo"
        '
        'ErrorTextBox
        '
        Me.ErrorTextBox.Location = New System.Drawing.Point(70, 50)
        Me.ErrorTextBox.Name = "ErrorTextBox"
        Me.ErrorTextBox.ReadOnly = True
        Me.ErrorTextBox.Size = New System.Drawing.Size(338, 20)
        Me.ErrorTextBox.TabIndex = 4
        Me.ErrorTextBox.TabStop = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "ErrorText:"
        '
        'ErrorCodeBox
        '
        Me.ErrorCodeBox.Location = New System.Drawing.Point(70, 24)
        Me.ErrorCodeBox.Name = "ErrorCodeBox"
        Me.ErrorCodeBox.ReadOnly = True
        Me.ErrorCodeBox.Size = New System.Drawing.Size(32, 20)
        Me.ErrorCodeBox.TabIndex = 2
        Me.ErrorCodeBox.TabStop = False
        Me.ErrorCodeBox.WordWrap = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "ErrorCode:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 24)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "CAEngine object:"
        '
        'CAIndexPanel
        '
        Me.CAIndexPanel.Controls.Add(Me.IndexRelease)
        Me.CAIndexPanel.Controls.Add(Me.GetValueByNumberButton)
        Me.CAIndexPanel.Controls.Add(Me.GetNumberByValueButton)
        Me.CAIndexPanel.Controls.Add(Me.IndexValueBox)
        Me.CAIndexPanel.Controls.Add(Me.IndexPositionBox)
        Me.CAIndexPanel.Controls.Add(Me.Label20)
        Me.CAIndexPanel.Controls.Add(Me.Label19)
        Me.CAIndexPanel.Controls.Add(Me.IndexRenameButton)
        Me.CAIndexPanel.Controls.Add(Me.IndexNameBox)
        Me.CAIndexPanel.Controls.Add(Me.Label18)
        Me.CAIndexPanel.Controls.Add(Me.IndexElementsBox)
        Me.CAIndexPanel.Controls.Add(Me.Label17)
        Me.CAIndexPanel.Controls.Add(Me.CAIndexLabel)
        Me.CAIndexPanel.Location = New System.Drawing.Point(375, 24)
        Me.CAIndexPanel.Name = "CAIndexPanel"
        Me.CAIndexPanel.Size = New System.Drawing.Size(344, 512)
        Me.CAIndexPanel.TabIndex = 6
        Me.CAIndexPanel.Visible = False
        '
        'IndexRelease
        '
        Me.IndexRelease.Location = New System.Drawing.Point(240, 16)
        Me.IndexRelease.Name = "IndexRelease"
        Me.IndexRelease.Size = New System.Drawing.Size(75, 23)
        Me.IndexRelease.TabIndex = 12
        Me.IndexRelease.Text = "Release"
        '
        'GetValueByNumberButton
        '
        Me.GetValueByNumberButton.Location = New System.Drawing.Point(168, 219)
        Me.GetValueByNumberButton.Name = "GetValueByNumberButton"
        Me.GetValueByNumberButton.Size = New System.Drawing.Size(120, 23)
        Me.GetValueByNumberButton.TabIndex = 11
        Me.GetValueByNumberButton.Text = "GetValueByNumber"
        '
        'GetNumberByValueButton
        '
        Me.GetNumberByValueButton.Location = New System.Drawing.Point(32, 219)
        Me.GetNumberByValueButton.Name = "GetNumberByValueButton"
        Me.GetNumberByValueButton.Size = New System.Drawing.Size(120, 23)
        Me.GetNumberByValueButton.TabIndex = 10
        Me.GetNumberByValueButton.Text = "GetNumberByValue"
        '
        'IndexValueBox
        '
        Me.IndexValueBox.Location = New System.Drawing.Point(178, 192)
        Me.IndexValueBox.Name = "IndexValueBox"
        Me.IndexValueBox.Size = New System.Drawing.Size(100, 20)
        Me.IndexValueBox.TabIndex = 9
        '
        'IndexPositionBox
        '
        Me.IndexPositionBox.Location = New System.Drawing.Point(60, 192)
        Me.IndexPositionBox.Name = "IndexPositionBox"
        Me.IndexPositionBox.Size = New System.Drawing.Size(64, 20)
        Me.IndexPositionBox.TabIndex = 8
        Me.IndexPositionBox.Text = "1"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(204, 168)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(48, 23)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "Value"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(49, 168)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(96, 23)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "Position (number)"
        '
        'IndexRenameButton
        '
        Me.IndexRenameButton.Location = New System.Drawing.Point(230, 61)
        Me.IndexRenameButton.Name = "IndexRenameButton"
        Me.IndexRenameButton.Size = New System.Drawing.Size(75, 23)
        Me.IndexRenameButton.TabIndex = 5
        Me.IndexRenameButton.Text = "Rename"
        '
        'IndexNameBox
        '
        Me.IndexNameBox.Location = New System.Drawing.Point(75, 62)
        Me.IndexNameBox.Name = "IndexNameBox"
        Me.IndexNameBox.Size = New System.Drawing.Size(144, 20)
        Me.IndexNameBox.TabIndex = 4
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(20, 64)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 16)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Name:"
        '
        'IndexElementsBox
        '
        Me.IndexElementsBox.Location = New System.Drawing.Point(116, 95)
        Me.IndexElementsBox.Name = "IndexElementsBox"
        Me.IndexElementsBox.ReadOnly = True
        Me.IndexElementsBox.Size = New System.Drawing.Size(100, 20)
        Me.IndexElementsBox.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(20, 97)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(88, 16)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "IndexElements:"
        '
        'CAIndexLabel
        '
        Me.CAIndexLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CAIndexLabel.Location = New System.Drawing.Point(8, 8)
        Me.CAIndexLabel.Name = "CAIndexLabel"
        Me.CAIndexLabel.Size = New System.Drawing.Size(100, 16)
        Me.CAIndexLabel.TabIndex = 0
        Me.CAIndexLabel.Text = "CAIndex object:"
        '
        'CARenderingStylePanel
        '
        Me.CARenderingStylePanel.Controls.Add(Me.DateTimeAsRealCheckBox)
        Me.CARenderingStylePanel.Controls.Add(Me.NewLineAsCRLFCheckbox)
        Me.CARenderingStylePanel.Controls.Add(Me.PictureAsTextCheckbox)
        Me.CARenderingStylePanel.Controls.Add(Me.CARenderingStylePanelLabel)
        Me.CARenderingStylePanel.Controls.Add(Me.ReferenceAsTextCheckbox)
        Me.CARenderingStylePanel.Controls.Add(Me.HandleFormatGroup)
        Me.CARenderingStylePanel.Controls.Add(Me.ReleaseRSButton)
        Me.CARenderingStylePanel.Controls.Add(Me.StringQuotesGroup)
        Me.CARenderingStylePanel.Controls.Add(Me.FullPrecisionCheckbox)
        Me.CARenderingStylePanel.Controls.Add(Me.NumberAsTextCheckbox)
        Me.CARenderingStylePanel.Controls.Add(Me.GeneralExpressionCheckbox)
        Me.CARenderingStylePanel.Location = New System.Drawing.Point(372, 19)
        Me.CARenderingStylePanel.Name = "CARenderingStylePanel"
        Me.CARenderingStylePanel.Size = New System.Drawing.Size(397, 514)
        Me.CARenderingStylePanel.TabIndex = 21
        Me.CARenderingStylePanel.Visible = False
        '
        'NewLineAsCRLFCheckbox
        '
        Me.NewLineAsCRLFCheckbox.AutoSize = True
        Me.NewLineAsCRLFCheckbox.Location = New System.Drawing.Point(43, 373)
        Me.NewLineAsCRLFCheckbox.Name = "NewLineAsCRLFCheckbox"
        Me.NewLineAsCRLFCheckbox.Size = New System.Drawing.Size(107, 17)
        Me.NewLineAsCRLFCheckbox.TabIndex = 30
        Me.NewLineAsCRLFCheckbox.Text = "NewLineAsCRLF"
        Me.NewLineAsCRLFCheckbox.UseVisualStyleBackColor = True
        '
        'PictureAsTextCheckbox
        '
        Me.PictureAsTextCheckbox.AutoSize = True
        Me.PictureAsTextCheckbox.Location = New System.Drawing.Point(43, 397)
        Me.PictureAsTextCheckbox.Name = "PictureAsTextCheckbox"
        Me.PictureAsTextCheckbox.Size = New System.Drawing.Size(92, 17)
        Me.PictureAsTextCheckbox.TabIndex = 30
        Me.PictureAsTextCheckbox.Text = "PictureAsText"
        Me.PictureAsTextCheckbox.UseVisualStyleBackColor = True
        '
        'CARenderingStylePanelLabel
        '
        Me.CARenderingStylePanelLabel.AutoSize = True
        Me.CARenderingStylePanelLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CARenderingStylePanelLabel.Location = New System.Drawing.Point(38, 26)
        Me.CARenderingStylePanelLabel.Name = "CARenderingStylePanelLabel"
        Me.CARenderingStylePanelLabel.Size = New System.Drawing.Size(152, 13)
        Me.CARenderingStylePanelLabel.TabIndex = 29
        Me.CARenderingStylePanelLabel.Text = "CARenderingStyle object:"
        '
        'ReferenceAsTextCheckbox
        '
        Me.ReferenceAsTextCheckbox.AutoSize = True
        Me.ReferenceAsTextCheckbox.Location = New System.Drawing.Point(43, 349)
        Me.ReferenceAsTextCheckbox.Name = "ReferenceAsTextCheckbox"
        Me.ReferenceAsTextCheckbox.Size = New System.Drawing.Size(109, 17)
        Me.ReferenceAsTextCheckbox.TabIndex = 28
        Me.ReferenceAsTextCheckbox.Text = "ReferenceAsText"
        Me.ReferenceAsTextCheckbox.UseVisualStyleBackColor = True
        '
        'HandleFormatGroup
        '
        Me.HandleFormatGroup.Controls.Add(Me.VarTermSentenceCaseRadio)
        Me.HandleFormatGroup.Controls.Add(Me.VarTermTitleRadio)
        Me.HandleFormatGroup.Controls.Add(Me.VarTermIdentRadio)
        Me.HandleFormatGroup.Controls.Add(Me.VarTermCAObjectRadio)
        Me.HandleFormatGroup.Location = New System.Drawing.Point(41, 266)
        Me.HandleFormatGroup.Name = "HandleFormatGroup"
        Me.HandleFormatGroup.Size = New System.Drawing.Size(354, 61)
        Me.HandleFormatGroup.TabIndex = 27
        Me.HandleFormatGroup.TabStop = False
        Me.HandleFormatGroup.Text = "HandleFormat:"
        '
        'VarTermSentenceCaseRadio
        '
        Me.VarTermSentenceCaseRadio.AutoSize = True
        Me.VarTermSentenceCaseRadio.Location = New System.Drawing.Point(216, 22)
        Me.VarTermSentenceCaseRadio.Name = "VarTermSentenceCaseRadio"
        Me.VarTermSentenceCaseRadio.Size = New System.Drawing.Size(139, 17)
        Me.VarTermSentenceCaseRadio.TabIndex = 3
        Me.VarTermSentenceCaseRadio.TabStop = True
        Me.VarTermSentenceCaseRadio.Text = "Sentencecase_identifier"
        Me.VarTermSentenceCaseRadio.UseVisualStyleBackColor = True
        '
        'VarTermTitleRadio
        '
        Me.VarTermTitleRadio.AutoSize = True
        Me.VarTermTitleRadio.Location = New System.Drawing.Point(166, 22)
        Me.VarTermTitleRadio.Name = "VarTermTitleRadio"
        Me.VarTermTitleRadio.Size = New System.Drawing.Size(45, 17)
        Me.VarTermTitleRadio.TabIndex = 2
        Me.VarTermTitleRadio.TabStop = True
        Me.VarTermTitleRadio.Text = "Title"
        Me.VarTermTitleRadio.UseVisualStyleBackColor = True
        '
        'VarTermIdentRadio
        '
        Me.VarTermIdentRadio.AutoSize = True
        Me.VarTermIdentRadio.Location = New System.Drawing.Point(11, 22)
        Me.VarTermIdentRadio.Name = "VarTermIdentRadio"
        Me.VarTermIdentRadio.Size = New System.Drawing.Size(65, 17)
        Me.VarTermIdentRadio.TabIndex = 1
        Me.VarTermIdentRadio.TabStop = True
        Me.VarTermIdentRadio.Text = "Identifier"
        Me.VarTermIdentRadio.UseVisualStyleBackColor = True
        '
        'VarTermCAObjectRadio
        '
        Me.VarTermCAObjectRadio.AutoSize = True
        Me.VarTermCAObjectRadio.Location = New System.Drawing.Point(90, 22)
        Me.VarTermCAObjectRadio.Name = "VarTermCAObjectRadio"
        Me.VarTermCAObjectRadio.Size = New System.Drawing.Size(70, 17)
        Me.VarTermCAObjectRadio.TabIndex = 0
        Me.VarTermCAObjectRadio.TabStop = True
        Me.VarTermCAObjectRadio.Text = "CAObject"
        Me.VarTermCAObjectRadio.UseVisualStyleBackColor = True
        '
        'ReleaseRSButton
        '
        Me.ReleaseRSButton.Location = New System.Drawing.Point(270, 14)
        Me.ReleaseRSButton.Name = "ReleaseRSButton"
        Me.ReleaseRSButton.Size = New System.Drawing.Size(75, 23)
        Me.ReleaseRSButton.TabIndex = 21
        Me.ReleaseRSButton.Text = "Release"
        Me.ReleaseRSButton.UseVisualStyleBackColor = True
        '
        'StringQuotesGroup
        '
        Me.StringQuotesGroup.Controls.Add(Me.DoubleQuoteRadio)
        Me.StringQuotesGroup.Controls.Add(Me.SingleQuoteRadio)
        Me.StringQuotesGroup.Controls.Add(Me.NoQuotesRadio)
        Me.StringQuotesGroup.Location = New System.Drawing.Point(40, 184)
        Me.StringQuotesGroup.Name = "StringQuotesGroup"
        Me.StringQuotesGroup.Size = New System.Drawing.Size(267, 63)
        Me.StringQuotesGroup.TabIndex = 26
        Me.StringQuotesGroup.TabStop = False
        Me.StringQuotesGroup.Text = "StringQuotes:"
        '
        'DoubleQuoteRadio
        '
        Me.DoubleQuoteRadio.AutoSize = True
        Me.DoubleQuoteRadio.Location = New System.Drawing.Point(164, 26)
        Me.DoubleQuoteRadio.Name = "DoubleQuoteRadio"
        Me.DoubleQuoteRadio.Size = New System.Drawing.Size(84, 17)
        Me.DoubleQuoteRadio.TabIndex = 2
        Me.DoubleQuoteRadio.TabStop = True
        Me.DoubleQuoteRadio.Text = """Double"" (2)"
        Me.DoubleQuoteRadio.UseVisualStyleBackColor = True
        '
        'SingleQuoteRadio
        '
        Me.SingleQuoteRadio.AutoSize = True
        Me.SingleQuoteRadio.Location = New System.Drawing.Point(88, 24)
        Me.SingleQuoteRadio.Name = "SingleQuoteRadio"
        Me.SingleQuoteRadio.Size = New System.Drawing.Size(73, 17)
        Me.SingleQuoteRadio.TabIndex = 1
        Me.SingleQuoteRadio.TabStop = True
        Me.SingleQuoteRadio.Text = "'Single' (1)"
        Me.SingleQuoteRadio.UseVisualStyleBackColor = True
        '
        'NoQuotesRadio
        '
        Me.NoQuotesRadio.AutoSize = True
        Me.NoQuotesRadio.Location = New System.Drawing.Point(11, 24)
        Me.NoQuotesRadio.Name = "NoQuotesRadio"
        Me.NoQuotesRadio.Size = New System.Drawing.Size(66, 17)
        Me.NoQuotesRadio.TabIndex = 0
        Me.NoQuotesRadio.TabStop = True
        Me.NoQuotesRadio.Text = "None (0)"
        Me.NoQuotesRadio.UseVisualStyleBackColor = True
        '
        'FullPrecisionCheckbox
        '
        Me.FullPrecisionCheckbox.AutoSize = True
        Me.FullPrecisionCheckbox.Location = New System.Drawing.Point(40, 139)
        Me.FullPrecisionCheckbox.Name = "FullPrecisionCheckbox"
        Me.FullPrecisionCheckbox.Size = New System.Drawing.Size(85, 17)
        Me.FullPrecisionCheckbox.TabIndex = 25
        Me.FullPrecisionCheckbox.Text = "FullPrecision"
        Me.FullPrecisionCheckbox.UseVisualStyleBackColor = True
        '
        'NumberAsTextCheckbox
        '
        Me.NumberAsTextCheckbox.AutoSize = True
        Me.NumberAsTextCheckbox.Location = New System.Drawing.Point(40, 115)
        Me.NumberAsTextCheckbox.Name = "NumberAsTextCheckbox"
        Me.NumberAsTextCheckbox.Size = New System.Drawing.Size(96, 17)
        Me.NumberAsTextCheckbox.TabIndex = 24
        Me.NumberAsTextCheckbox.Text = "NumberAsText"
        Me.NumberAsTextCheckbox.UseVisualStyleBackColor = True
        '
        'GeneralExpressionCheckbox
        '
        Me.GeneralExpressionCheckbox.AutoSize = True
        Me.GeneralExpressionCheckbox.Location = New System.Drawing.Point(40, 91)
        Me.GeneralExpressionCheckbox.Name = "GeneralExpressionCheckbox"
        Me.GeneralExpressionCheckbox.Size = New System.Drawing.Size(114, 17)
        Me.GeneralExpressionCheckbox.TabIndex = 22
        Me.GeneralExpressionCheckbox.Text = "GeneralExpression"
        Me.GeneralExpressionCheckbox.UseVisualStyleBackColor = True
        '
        'CATablePanel
        '
        Me.CATablePanel.Controls.Add(Me.GraphWithStoredPivotCheckbox)
        Me.CATablePanel.Controls.Add(Me.mimeLabel)
        Me.CATablePanel.Controls.Add(Me.ValueLabel)
        Me.CATablePanel.Controls.Add(Me.RenderingStyleButton)
        Me.CATablePanel.Controls.Add(Me.MimeType)
        Me.CATablePanel.Controls.Add(Me.SubscriptButton)
        Me.CATablePanel.Controls.Add(Me.SliceButton)
        Me.CATablePanel.Controls.Add(Me.UpdateButton)
        Me.CATablePanel.Controls.Add(Me.CATableRetValBox)
        Me.CATablePanel.Controls.Add(Me.Label16)
        Me.CATablePanel.Controls.Add(Me.GetIndexObjectButton)
        Me.CATablePanel.Controls.Add(Me.SetIndexOrderDown)
        Me.CATablePanel.Controls.Add(Me.IndexOrderUp)
        Me.CATablePanel.Controls.Add(Me.TableExecuteButton)
        Me.CATablePanel.Controls.Add(Me.TableMethodCombo)
        Me.CATablePanel.Controls.Add(Me.TableReleaseButton)
        Me.CATablePanel.Controls.Add(Me.TableTypeBox)
        Me.CATablePanel.Controls.Add(Me.Label15)
        Me.CATablePanel.Controls.Add(Me.ValueBox)
        Me.CATablePanel.Controls.Add(Me.TableGrid)
        Me.CATablePanel.Controls.Add(Me.NumDimsBox)
        Me.CATablePanel.Controls.Add(Me.Label13)
        Me.CATablePanel.Controls.Add(Me.Label12)
        Me.CATablePanel.Location = New System.Drawing.Point(375, 24)
        Me.CATablePanel.Name = "CATablePanel"
        Me.CATablePanel.Size = New System.Drawing.Size(392, 512)
        Me.CATablePanel.TabIndex = 5
        Me.CATablePanel.Visible = False
        '
        'GraphWithStoredPivotCheckbox
        '
        Me.GraphWithStoredPivotCheckbox.AutoSize = True
        Me.GraphWithStoredPivotCheckbox.Location = New System.Drawing.Point(8, 450)
        Me.GraphWithStoredPivotCheckbox.Name = "GraphWithStoredPivotCheckbox"
        Me.GraphWithStoredPivotCheckbox.Size = New System.Drawing.Size(135, 17)
        Me.GraphWithStoredPivotCheckbox.TabIndex = 21
        Me.GraphWithStoredPivotCheckbox.Text = "Graph with stored pivot"
        Me.GraphWithStoredPivotCheckbox.UseVisualStyleBackColor = True
        '
        'mimeLabel
        '
        Me.mimeLabel.Location = New System.Drawing.Point(0, 426)
        Me.mimeLabel.Name = "mimeLabel"
        Me.mimeLabel.Size = New System.Drawing.Size(67, 18)
        Me.mimeLabel.TabIndex = 20
        Me.mimeLabel.Text = "Mime Type:"
        Me.mimeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.mimeLabel.Visible = False
        '
        'ValueLabel
        '
        Me.ValueLabel.Location = New System.Drawing.Point(0, 400)
        Me.ValueLabel.Name = "ValueLabel"
        Me.ValueLabel.Size = New System.Drawing.Size(67, 18)
        Me.ValueLabel.TabIndex = 4
        Me.ValueLabel.Text = "Value:"
        Me.ValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RenderingStyleButton
        '
        Me.RenderingStyleButton.Location = New System.Drawing.Point(256, 445)
        Me.RenderingStyleButton.Name = "RenderingStyleButton"
        Me.RenderingStyleButton.Size = New System.Drawing.Size(105, 23)
        Me.RenderingStyleButton.TabIndex = 20
        Me.RenderingStyleButton.Text = "RenderingStyle"
        Me.RenderingStyleButton.UseVisualStyleBackColor = True
        '
        'MimeType
        '
        Me.MimeType.Location = New System.Drawing.Point(76, 425)
        Me.MimeType.Name = "MimeType"
        Me.MimeType.Size = New System.Drawing.Size(100, 20)
        Me.MimeType.TabIndex = 19
        Me.MimeType.Text = "image/jpeg"
        Me.MimeType.Visible = False
        '
        'SubscriptButton
        '
        Me.SubscriptButton.Enabled = False
        Me.SubscriptButton.Location = New System.Drawing.Point(257, 348)
        Me.SubscriptButton.Name = "SubscriptButton"
        Me.SubscriptButton.Size = New System.Drawing.Size(104, 23)
        Me.SubscriptButton.TabIndex = 18
        Me.SubscriptButton.Text = "Subscript"
        '
        'SliceButton
        '
        Me.SliceButton.Enabled = False
        Me.SliceButton.Location = New System.Drawing.Point(142, 348)
        Me.SliceButton.Name = "SliceButton"
        Me.SliceButton.Size = New System.Drawing.Size(104, 23)
        Me.SliceButton.TabIndex = 17
        Me.SliceButton.Text = "Slice"
        '
        'UpdateButton
        '
        Me.UpdateButton.Location = New System.Drawing.Point(286, 475)
        Me.UpdateButton.Name = "UpdateButton"
        Me.UpdateButton.Size = New System.Drawing.Size(75, 23)
        Me.UpdateButton.TabIndex = 16
        Me.UpdateButton.Text = "Update"
        Me.UpdateButton.Visible = False
        '
        'CATableRetValBox
        '
        Me.CATableRetValBox.Location = New System.Drawing.Point(132, 475)
        Me.CATableRetValBox.Name = "CATableRetValBox"
        Me.CATableRetValBox.ReadOnly = True
        Me.CATableRetValBox.Size = New System.Drawing.Size(100, 20)
        Me.CATableRetValBox.TabIndex = 15
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(25, 477)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 16)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "Prev return value:"
        '
        'GetIndexObjectButton
        '
        Me.GetIndexObjectButton.Enabled = False
        Me.GetIndexObjectButton.Location = New System.Drawing.Point(26, 348)
        Me.GetIndexObjectButton.Name = "GetIndexObjectButton"
        Me.GetIndexObjectButton.Size = New System.Drawing.Size(104, 23)
        Me.GetIndexObjectButton.TabIndex = 13
        Me.GetIndexObjectButton.Text = "GetIndexObject"
        '
        'SetIndexOrderDown
        '
        Me.SetIndexOrderDown.Enabled = False
        Me.SetIndexOrderDown.Location = New System.Drawing.Point(190, 316)
        Me.SetIndexOrderDown.Name = "SetIndexOrderDown"
        Me.SetIndexOrderDown.Size = New System.Drawing.Size(120, 23)
        Me.SetIndexOrderDown.TabIndex = 12
        Me.SetIndexOrderDown.Text = "SetIndexOrder Down"
        '
        'IndexOrderUp
        '
        Me.IndexOrderUp.Enabled = False
        Me.IndexOrderUp.Location = New System.Drawing.Point(78, 316)
        Me.IndexOrderUp.Name = "IndexOrderUp"
        Me.IndexOrderUp.Size = New System.Drawing.Size(104, 23)
        Me.IndexOrderUp.TabIndex = 11
        Me.IndexOrderUp.Text = "SetIndexOrder Up"
        '
        'TableExecuteButton
        '
        Me.TableExecuteButton.Location = New System.Drawing.Point(302, 396)
        Me.TableExecuteButton.Name = "TableExecuteButton"
        Me.TableExecuteButton.Size = New System.Drawing.Size(75, 23)
        Me.TableExecuteButton.TabIndex = 10
        Me.TableExecuteButton.Text = "Execute"
        '
        'TableMethodCombo
        '
        Me.TableMethodCombo.Items.AddRange(New Object() {"GetDataByElements", "GetDataByLabels", "SetDataByElements", "SetDataByLabels", "AtomicValue", "GraphToFile", "GraphToStream"})
        Me.TableMethodCombo.Location = New System.Drawing.Point(182, 397)
        Me.TableMethodCombo.Name = "TableMethodCombo"
        Me.TableMethodCombo.Size = New System.Drawing.Size(121, 21)
        Me.TableMethodCombo.TabIndex = 9
        Me.TableMethodCombo.Text = "GetDataByLabels"
        '
        'TableReleaseButton
        '
        Me.TableReleaseButton.Location = New System.Drawing.Point(270, 15)
        Me.TableReleaseButton.Name = "TableReleaseButton"
        Me.TableReleaseButton.Size = New System.Drawing.Size(75, 23)
        Me.TableReleaseButton.TabIndex = 8
        Me.TableReleaseButton.Text = "Release"
        '
        'TableTypeBox
        '
        Me.TableTypeBox.Location = New System.Drawing.Point(262, 47)
        Me.TableTypeBox.Name = "TableTypeBox"
        Me.TableTypeBox.ReadOnly = True
        Me.TableTypeBox.Size = New System.Drawing.Size(32, 20)
        Me.TableTypeBox.TabIndex = 7
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(190, 47)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 16)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "TableType:"
        '
        'ValueBox
        '
        Me.ValueBox.Location = New System.Drawing.Point(73, 397)
        Me.ValueBox.Name = "ValueBox"
        Me.ValueBox.Size = New System.Drawing.Size(100, 20)
        Me.ValueBox.TabIndex = 5
        '
        'TableGrid
        '
        Me.TableGrid.AllowNavigation = False
        Me.TableGrid.AllowSorting = False
        Me.TableGrid.BackgroundColor = System.Drawing.SystemColors.Control
        Me.TableGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TableGrid.CaptionVisible = False
        Me.TableGrid.DataMember = ""
        Me.TableGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.TableGrid.Location = New System.Drawing.Point(54, 86)
        Me.TableGrid.Name = "TableGrid"
        Me.TableGrid.RowHeadersVisible = False
        Me.TableGrid.Size = New System.Drawing.Size(272, 215)
        Me.TableGrid.TabIndex = 3
        Me.TableGrid.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.TableGridStyle})
        '
        'TableGridStyle
        '
        Me.TableGridStyle.DataGrid = Me.TableGrid
        Me.TableGridStyle.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.IndexColumn, Me.PositionColumn})
        Me.TableGridStyle.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableGridStyle.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.TableGridStyle.MappingName = "Subscripts"
        Me.TableGridStyle.RowHeadersVisible = False
        '
        'IndexColumn
        '
        Me.IndexColumn.Format = ""
        Me.IndexColumn.FormatInfo = Nothing
        Me.IndexColumn.HeaderText = "Index"
        Me.IndexColumn.MappingName = "Index"
        Me.IndexColumn.ReadOnly = True
        Me.IndexColumn.Width = 75
        '
        'PositionColumn
        '
        Me.PositionColumn.Format = ""
        Me.PositionColumn.FormatInfo = Nothing
        Me.PositionColumn.HeaderText = "Item"
        Me.PositionColumn.MappingName = "Item"
        Me.PositionColumn.Width = 75
        '
        'NumDimsBox
        '
        Me.NumDimsBox.Location = New System.Drawing.Point(102, 47)
        Me.NumDimsBox.Name = "NumDimsBox"
        Me.NumDimsBox.ReadOnly = True
        Me.NumDimsBox.Size = New System.Drawing.Size(56, 20)
        Me.NumDimsBox.TabIndex = 2
        Me.NumDimsBox.TabStop = False
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(30, 47)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 16)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "NumDims:"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(14, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 16)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "CATable object:"
        '
        'CAObjectPanel
        '
        Me.CAObjectPanel.Controls.Add(Me.DefinitionTypeBox)
        Me.CAObjectPanel.Controls.Add(Me.DefinitionTypeLabel)
        Me.CAObjectPanel.Controls.Add(Me.EvaluationTimeLimitBox)
        Me.CAObjectPanel.Controls.Add(Me.EvalTimeLimitMsLabel)
        Me.CAObjectPanel.Controls.Add(Me.EvaluationTimeLimitLabel)
        Me.CAObjectPanel.Controls.Add(Me.objParam1BoxList)
        Me.CAObjectPanel.Controls.Add(Me.ReleaseObjButton)
        Me.CAObjectPanel.Controls.Add(Me.ObjResValBox)
        Me.CAObjectPanel.Controls.Add(Me.ObjRetVal)
        Me.CAObjectPanel.Controls.Add(Me.ObjParam2Box)
        Me.CAObjectPanel.Controls.Add(Me.ObjParam2Label)
        Me.CAObjectPanel.Controls.Add(Me.ObjParam1Box)
        Me.CAObjectPanel.Controls.Add(Me.ObjExecute)
        Me.CAObjectPanel.Controls.Add(Me.ObjParam1Label)
        Me.CAObjectPanel.Controls.Add(Me.ObjMethodCombo)
        Me.CAObjectPanel.Controls.Add(Me.RenameButton)
        Me.CAObjectPanel.Controls.Add(Me.ResultTypeCombo)
        Me.CAObjectPanel.Controls.Add(Me.Label11)
        Me.CAObjectPanel.Controls.Add(Me.ObjectNameBox)
        Me.CAObjectPanel.Controls.Add(Me.Label10)
        Me.CAObjectPanel.Controls.Add(Me.ClassTypeCombo)
        Me.CAObjectPanel.Controls.Add(Me.Label9)
        Me.CAObjectPanel.Controls.Add(Me.CAObjectLabel)
        Me.CAObjectPanel.Location = New System.Drawing.Point(385, 12)
        Me.CAObjectPanel.Name = "CAObjectPanel"
        Me.CAObjectPanel.Size = New System.Drawing.Size(392, 512)
        Me.CAObjectPanel.TabIndex = 4
        Me.CAObjectPanel.Visible = False
        '
        'DefinitionTypeBox
        '
        Me.DefinitionTypeBox.Location = New System.Drawing.Point(114, 164)
        Me.DefinitionTypeBox.Name = "DefinitionTypeBox"
        Me.DefinitionTypeBox.ReadOnly = True
        Me.DefinitionTypeBox.Size = New System.Drawing.Size(182, 20)
        Me.DefinitionTypeBox.TabIndex = 23
        '
        'DefinitionTypeLabel
        '
        Me.DefinitionTypeLabel.AutoSize = True
        Me.DefinitionTypeLabel.Location = New System.Drawing.Point(29, 168)
        Me.DefinitionTypeLabel.Name = "DefinitionTypeLabel"
        Me.DefinitionTypeLabel.Size = New System.Drawing.Size(78, 13)
        Me.DefinitionTypeLabel.TabIndex = 22
        Me.DefinitionTypeLabel.Text = "DefinitionType:"
        '
        'EvaluationTimeLimitBox
        '
        Me.EvaluationTimeLimitBox.Increment = New Decimal(New Integer() {500, 0, 0, 0})
        Me.EvaluationTimeLimitBox.Location = New System.Drawing.Point(168, 137)
        Me.EvaluationTimeLimitBox.Maximum = New Decimal(New Integer() {2000000000, 0, 0, 0})
        Me.EvaluationTimeLimitBox.Name = "EvaluationTimeLimitBox"
        Me.EvaluationTimeLimitBox.Size = New System.Drawing.Size(104, 20)
        Me.EvaluationTimeLimitBox.TabIndex = 21
        '
        'EvalTimeLimitMsLabel
        '
        Me.EvalTimeLimitMsLabel.AutoSize = True
        Me.EvalTimeLimitMsLabel.Location = New System.Drawing.Point(277, 142)
        Me.EvalTimeLimitMsLabel.Name = "EvalTimeLimitMsLabel"
        Me.EvalTimeLimitMsLabel.Size = New System.Drawing.Size(69, 13)
        Me.EvalTimeLimitMsLabel.TabIndex = 20
        Me.EvalTimeLimitMsLabel.Text = "(milliseconds)"
        '
        'EvaluationTimeLimitLabel
        '
        Me.EvaluationTimeLimitLabel.AutoSize = True
        Me.EvaluationTimeLimitLabel.Location = New System.Drawing.Point(23, 142)
        Me.EvaluationTimeLimitLabel.Name = "EvaluationTimeLimitLabel"
        Me.EvaluationTimeLimitLabel.Size = New System.Drawing.Size(140, 13)
        Me.EvaluationTimeLimitLabel.TabIndex = 18
        Me.EvaluationTimeLimitLabel.Text = "MethodEvaluationTimeLimit:"
        '
        'objParam1BoxList
        '
        Me.objParam1BoxList.Location = New System.Drawing.Point(128, 256)
        Me.objParam1BoxList.Multiline = True
        Me.objParam1BoxList.Name = "objParam1BoxList"
        Me.objParam1BoxList.Size = New System.Drawing.Size(240, 80)
        Me.objParam1BoxList.TabIndex = 17
        Me.objParam1BoxList.Visible = False
        '
        'ReleaseObjButton
        '
        Me.ReleaseObjButton.Location = New System.Drawing.Point(312, 16)
        Me.ReleaseObjButton.Name = "ReleaseObjButton"
        Me.ReleaseObjButton.Size = New System.Drawing.Size(75, 23)
        Me.ReleaseObjButton.TabIndex = 16
        Me.ReleaseObjButton.Text = "Release"
        '
        'ObjResValBox
        '
        Me.ObjResValBox.Location = New System.Drawing.Point(24, 372)
        Me.ObjResValBox.Multiline = True
        Me.ObjResValBox.Name = "ObjResValBox"
        Me.ObjResValBox.ReadOnly = True
        Me.ObjResValBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ObjResValBox.Size = New System.Drawing.Size(360, 136)
        Me.ObjResValBox.TabIndex = 15
        Me.ObjResValBox.TabStop = False
        '
        'ObjRetVal
        '
        Me.ObjRetVal.Location = New System.Drawing.Point(24, 348)
        Me.ObjRetVal.Name = "ObjRetVal"
        Me.ObjRetVal.Size = New System.Drawing.Size(248, 24)
        Me.ObjRetVal.TabIndex = 14
        Me.ObjRetVal.Text = "Returned from previous method/property call:"
        '
        'ObjParam2Box
        '
        Me.ObjParam2Box.Location = New System.Drawing.Point(120, 284)
        Me.ObjParam2Box.Name = "ObjParam2Box"
        Me.ObjParam2Box.Size = New System.Drawing.Size(264, 20)
        Me.ObjParam2Box.TabIndex = 13
        '
        'ObjParam2Label
        '
        Me.ObjParam2Label.Location = New System.Drawing.Point(24, 288)
        Me.ObjParam2Label.Name = "ObjParam2Label"
        Me.ObjParam2Label.Size = New System.Drawing.Size(88, 16)
        Me.ObjParam2Label.TabIndex = 12
        Me.ObjParam2Label.Text = "Label12"
        '
        'ObjParam1Box
        '
        Me.ObjParam1Box.Location = New System.Drawing.Point(120, 254)
        Me.ObjParam1Box.Name = "ObjParam1Box"
        Me.ObjParam1Box.Size = New System.Drawing.Size(264, 20)
        Me.ObjParam1Box.TabIndex = 11
        '
        'ObjExecute
        '
        Me.ObjExecute.Location = New System.Drawing.Point(192, 216)
        Me.ObjExecute.Name = "ObjExecute"
        Me.ObjExecute.Size = New System.Drawing.Size(75, 23)
        Me.ObjExecute.TabIndex = 10
        Me.ObjExecute.Text = "Execute"
        '
        'ObjParam1Label
        '
        Me.ObjParam1Label.Location = New System.Drawing.Point(24, 256)
        Me.ObjParam1Label.Name = "ObjParam1Label"
        Me.ObjParam1Label.Size = New System.Drawing.Size(88, 56)
        Me.ObjParam1Label.TabIndex = 9
        Me.ObjParam1Label.Text = "Label12"
        '
        'ObjMethodCombo
        '
        Me.ObjMethodCombo.Items.AddRange(New Object() {"CreateDefTable", "DefTable", "GetAttribute", "Result", "ResultTable", "SetAttribute", "Evaluate", "PictureToFile", "PictureToStream"})
        Me.ObjMethodCombo.Location = New System.Drawing.Point(24, 216)
        Me.ObjMethodCombo.Name = "ObjMethodCombo"
        Me.ObjMethodCombo.Size = New System.Drawing.Size(120, 21)
        Me.ObjMethodCombo.TabIndex = 8
        Me.ObjMethodCombo.Text = "GetAttribute"
        '
        'RenameButton
        '
        Me.RenameButton.Location = New System.Drawing.Point(288, 88)
        Me.RenameButton.Name = "RenameButton"
        Me.RenameButton.Size = New System.Drawing.Size(56, 23)
        Me.RenameButton.TabIndex = 7
        Me.RenameButton.Text = "Rename"
        '
        'ResultTypeCombo
        '
        Me.ResultTypeCombo.Items.AddRange(New Object() {"0 - Mid", "1 - Mean", "2 - Sample", "3 - PDF", "4 - CDF", "5 - Stats", "6 - Bands", "7 - Exceedance Prob"})
        Me.ResultTypeCombo.Location = New System.Drawing.Point(96, 112)
        Me.ResultTypeCombo.Name = "ResultTypeCombo"
        Me.ResultTypeCombo.Size = New System.Drawing.Size(121, 21)
        Me.ResultTypeCombo.TabIndex = 6
        Me.ResultTypeCombo.Text = "0 - Mid"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(24, 116)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 16)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "ResultType:"
        '
        'ObjectNameBox
        '
        Me.ObjectNameBox.Location = New System.Drawing.Point(96, 88)
        Me.ObjectNameBox.Name = "ObjectNameBox"
        Me.ObjectNameBox.Size = New System.Drawing.Size(184, 20)
        Me.ObjectNameBox.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(24, 90)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 16)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Name:"
        '
        'ClassTypeCombo
        '
        Me.ClassTypeCombo.Items.AddRange(New Object() {"Decision", "Chance", "Constant", "Index", "Module", "Variable"})
        Me.ClassTypeCombo.Location = New System.Drawing.Point(96, 64)
        Me.ClassTypeCombo.Name = "ClassTypeCombo"
        Me.ClassTypeCombo.Size = New System.Drawing.Size(121, 21)
        Me.ClassTypeCombo.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(24, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 23)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "ClassType:"
        '
        'CAObjectLabel
        '
        Me.CAObjectLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CAObjectLabel.Location = New System.Drawing.Point(24, 16)
        Me.CAObjectLabel.Name = "CAObjectLabel"
        Me.CAObjectLabel.Size = New System.Drawing.Size(272, 16)
        Me.CAObjectLabel.TabIndex = 0
        Me.CAObjectLabel.Text = "CAObject"
        '
        'NewADEWButton
        '
        Me.NewADEWButton.Location = New System.Drawing.Point(184, 16)
        Me.NewADEWButton.Name = "NewADEWButton"
        Me.NewADEWButton.Size = New System.Drawing.Size(136, 23)
        Me.NewADEWButton.TabIndex = 7
        Me.NewADEWButton.Text = "New ADEW.CAEngine"
        '
        'ImageView
        '
        Me.ImageView.Controls.Add(Me.CloseImageButton)
        Me.ImageView.Controls.Add(Me.ImageBox)
        Me.ImageView.Location = New System.Drawing.Point(375, 12)
        Me.ImageView.Name = "ImageView"
        Me.ImageView.Size = New System.Drawing.Size(414, 521)
        Me.ImageView.TabIndex = 22
        Me.ImageView.Visible = False
        '
        'CloseImageButton
        '
        Me.CloseImageButton.Location = New System.Drawing.Point(170, 399)
        Me.CloseImageButton.Name = "CloseImageButton"
        Me.CloseImageButton.Size = New System.Drawing.Size(77, 26)
        Me.CloseImageButton.TabIndex = 1
        Me.CloseImageButton.Text = "Close"
        Me.CloseImageButton.UseVisualStyleBackColor = True
        '
        'ImageBox
        '
        Me.ImageBox.Location = New System.Drawing.Point(27, 23)
        Me.ImageBox.Name = "ImageBox"
        Me.ImageBox.Size = New System.Drawing.Size(350, 324)
        Me.ImageBox.TabIndex = 0
        Me.ImageBox.TabStop = False
        '
        'DateTimeAsRealCheckBox
        '
        Me.DateTimeAsRealCheckBox.AutoSize = True
        Me.DateTimeAsRealCheckBox.Location = New System.Drawing.Point(40, 162)
        Me.DateTimeAsRealCheckBox.Name = "DateTimeAsRealCheckBox"
        Me.DateTimeAsRealCheckBox.Size = New System.Drawing.Size(106, 17)
        Me.DateTimeAsRealCheckBox.TabIndex = 31
        Me.DateTimeAsRealCheckBox.Text = "DateTimeAsReal"
        Me.DateTimeAsRealCheckBox.UseVisualStyleBackColor = True
        '
        'AdeTestForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 550)
        Me.Controls.Add(Me.NewADEWButton)
        Me.Controls.Add(Me.NewADE_CAEngine)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ObjectTreeView)
        Me.Controls.Add(Me.CARenderingStylePanel)
        Me.Controls.Add(Me.CAEnginePanel)
        Me.Controls.Add(Me.CATablePanel)
        Me.Controls.Add(Me.CAIndexPanel)
        Me.Controls.Add(Me.ImageView)
        Me.Controls.Add(Me.CAObjectPanel)
        Me.Name = "AdeTestForm"
        Me.Text = "ADE Test"
        Me.CAEnginePanel.ResumeLayout(False)
        Me.CAEnginePanel.PerformLayout()
        CType(Me.MaxMemoryLimitBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DefaultEvaluationTimeLimitBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CAIndexPanel.ResumeLayout(False)
        Me.CAIndexPanel.PerformLayout()
        Me.CARenderingStylePanel.ResumeLayout(False)
        Me.CARenderingStylePanel.PerformLayout()
        Me.HandleFormatGroup.ResumeLayout(False)
        Me.HandleFormatGroup.PerformLayout()
        Me.StringQuotesGroup.ResumeLayout(False)
        Me.StringQuotesGroup.PerformLayout()
        Me.CATablePanel.ResumeLayout(False)
        Me.CATablePanel.PerformLayout()
        CType(Me.TableGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CAObjectPanel.ResumeLayout(False)
        Me.CAObjectPanel.PerformLayout()
        CType(Me.EvaluationTimeLimitBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ImageView.ResumeLayout(False)
        CType(Me.ImageBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
