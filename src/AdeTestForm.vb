' Hosts a Windows Forms test window with Main as the program's entry point and its controls
' declared here as fields. Main starts the message loop on this form. The constructor builds the
' controls and then wires two grid events to handler methods of the class. The fields fall into
' panels for an engine, an object, a table, an index and a rendering style, plus an image viewer.
' Each panel has its own method pickers, parameter boxes, result boxes and release buttons.
' Dispose tears down the designer's component container before the base form does its own cleanup.
Partial Public Class AdeTestForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' STAThread puts the UI thread in a single-threaded apartment, which Windows Forms needs for
    ''' controls, the clipboard, drag-and-drop and common dialogs.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        ' Application.Run blocks and pumps messages until the form it was given closes, so Main
        ' returns only after the window is gone and the program then ends.
        Application.Run(AdeTestForm)
    End Sub
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public Sub New()
        ' The base Form must be constructed before InitializeComponent adds child controls to its
        ' inherited Controls collection.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        AddHandler TableGrid.CurrentCellChanged, AddressOf Grid_CurCellChange
        ' Both grid handlers are attached only after InitializeComponent, so TableGrid already
        ' refers to the grid built there; attaching through the field while it is still Nothing
        ' would throw. They are added by hand rather than through a Handles clause, so assigning a
        ' different grid to TableGrid would leave them on the old grid.
        AddHandler TableGrid.GotFocus, AddressOf Grid_GotFocus
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call. From a finalizer it is False, and
        ' other managed objects must not be touched then because they may already be finalized.
        If disposing Then
            ' components stays Nothing when no designer component needed a container, so this
            ' check avoids a null dereference on forms without such components.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whether or not disposing is True, so the Form still releases its
        ' window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

#End Region

    ''' <summary>
    ''' WithEvents turns each field into a property whose setter moves any Handles-clause handlers
    ''' from the old control to the new one. Friend lets other code in the same assembly reach the
    ''' controls directly.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NewADE_CAEngine As System.Windows.Forms.Button
    Friend WithEvents ObjectTreeView As System.Windows.Forms.TreeView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ErrorCodeBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ErrorTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PhotoCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents OutputBufferBox As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents SendButton As System.Windows.Forms.Button
    Friend WithEvents CommandBox As System.Windows.Forms.TextBox
    Friend WithEvents ViewLogButton As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CurrentModuleBox As System.Windows.Forms.TextBox
    Friend WithEvents SetCurrentModule As System.Windows.Forms.Button
    Friend WithEvents ReleaseButton As System.Windows.Forms.Button
    Friend WithEvents MethodBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents param1label As System.Windows.Forms.Label
    Friend WithEvents param1box As System.Windows.Forms.TextBox
    Friend WithEvents param2label As System.Windows.Forms.Label
    Friend WithEvents param2box As System.Windows.Forms.TextBox
    Friend WithEvents ExecuteCAEngineMethod As System.Windows.Forms.Button
    Friend WithEvents Param2Boolean As System.Windows.Forms.ComboBox
    Friend WithEvents param2ObjClass As System.Windows.Forms.ComboBox
    Friend WithEvents param1Objects As System.Windows.Forms.ComboBox
    Friend WithEvents MethodRetValLabel As System.Windows.Forms.Label
    Friend WithEvents MethodRetValBox As System.Windows.Forms.TextBox
    Friend WithEvents CAObjectLabel As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ClassTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ObjectNameBox As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CAEnginePanel As System.Windows.Forms.Panel
    Friend WithEvents ResultTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents CAObjectPanel As System.Windows.Forms.Panel
    Friend WithEvents RenameButton As System.Windows.Forms.Button
    Friend WithEvents ObjMethodCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ObjParam1Label As System.Windows.Forms.Label
    Friend WithEvents ObjExecute As System.Windows.Forms.Button
    Friend WithEvents ObjParam1Box As System.Windows.Forms.TextBox
    Friend WithEvents ObjParam2Label As System.Windows.Forms.Label
    Friend WithEvents ObjParam2Box As System.Windows.Forms.TextBox
    Friend WithEvents ObjRetVal As System.Windows.Forms.Label
    Friend WithEvents ObjResValBox As System.Windows.Forms.TextBox
    Friend WithEvents ReleaseObjButton As System.Windows.Forms.Button
    Friend WithEvents objParam1BoxList As System.Windows.Forms.TextBox
    Friend WithEvents CATablePanel As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents NumDimsBox As System.Windows.Forms.TextBox
    Friend WithEvents ValueLabel As System.Windows.Forms.Label
    Friend WithEvents ValueBox As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TableTypeBox As System.Windows.Forms.TextBox
    Friend WithEvents TableReleaseButton As System.Windows.Forms.Button
    Friend WithEvents TableMethodCombo As System.Windows.Forms.ComboBox
    Friend WithEvents TableExecuteButton As System.Windows.Forms.Button
    ''' <summary>
    ''' DataGrid is the older Windows Forms grid. Its CurrentCellChanged event fires whenever the
    ''' focused cell moves by keyboard, mouse or code, and it is one of the two events the
    ''' constructor attaches.
    ''' </summary>
    Friend WithEvents TableGrid As System.Windows.Forms.DataGrid
    Friend WithEvents IndexColumn As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents PositionColumn As System.Windows.Forms.DataGridTextBoxColumn
    ''' <summary>
    ''' DataGridTextBoxColumn objects such as IndexColumn and PositionColumn are used only when they
    ''' belong to a DataGridTableStyle. That style must be in the grid's TableStyles and have a
    ''' MappingName matching the bound list; otherwise the grid shows its own default columns.
    ''' </summary>
    Friend WithEvents TableGridStyle As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents IndexOrderUp As System.Windows.Forms.Button
    Friend WithEvents SetIndexOrderDown As System.Windows.Forms.Button
    Friend WithEvents GetIndexObjectButton As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CATableRetValBox As System.Windows.Forms.TextBox
    Friend WithEvents UpdateButton As System.Windows.Forms.Button
    Friend WithEvents CAIndexLabel As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents IndexElementsBox As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents IndexNameBox As System.Windows.Forms.TextBox
    Friend WithEvents IndexRenameButton As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents IndexPositionBox As System.Windows.Forms.TextBox
    Friend WithEvents IndexValueBox As System.Windows.Forms.TextBox
    Friend WithEvents GetNumberByValueButton As System.Windows.Forms.Button
    Friend WithEvents IndexRelease As System.Windows.Forms.Button
    Friend WithEvents CAIndexPanel As System.Windows.Forms.Panel
    Friend WithEvents GetValueByNumberButton As System.Windows.Forms.Button
    Friend WithEvents SubscriptButton As System.Windows.Forms.Button
    Friend WithEvents SliceButton As System.Windows.Forms.Button
    Friend WithEvents mimeLabel As System.Windows.Forms.Label
    Friend WithEvents MimeType As System.Windows.Forms.TextBox
    Friend WithEvents CARenderingStylePanel As System.Windows.Forms.Panel
    Friend WithEvents RenderingStyleButton As System.Windows.Forms.Button
    Friend WithEvents ReleaseRSButton As System.Windows.Forms.Button
    Friend WithEvents FullPrecisionCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents NumberAsTextCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents GeneralExpressionCheckbox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' In Windows Forms, radio buttons that share a container are mutually exclusive. Each group
    ''' box therefore allows one checked choice among the radio buttons placed inside it.
    ''' </summary>
    Friend WithEvents StringQuotesGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SingleQuoteRadio As System.Windows.Forms.RadioButton
    Friend WithEvents NoQuotesRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ReferenceAsTextCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents HandleFormatGroup As System.Windows.Forms.GroupBox
    Friend WithEvents VarTermTitleRadio As System.Windows.Forms.RadioButton
    Friend WithEvents VarTermIdentRadio As System.Windows.Forms.RadioButton
    Friend WithEvents VarTermCAObjectRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DoubleQuoteRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CARenderingStylePanelLabel As System.Windows.Forms.Label
    Friend WithEvents DefaultDefTabRenderingStyleButton As System.Windows.Forms.Button
    Friend WithEvents DefaultRenderingStyleButton As System.Windows.Forms.Button
    Friend WithEvents ImageView As System.Windows.Forms.Panel
    Friend WithEvents ImageBox As System.Windows.Forms.PictureBox
    Friend WithEvents CloseImageButton As System.Windows.Forms.Button
    Friend WithEvents EvaluationTimeLimitLabel As System.Windows.Forms.Label
    Friend WithEvents EvalTimeLimitMsLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown keeps a Decimal Value clamped between its Minimum and Maximum. Code reading it
    ''' always gets a number within those limits, but must convert it before passing it where an
    ''' Integer is expected.
    ''' </summary>
    Friend WithEvents EvaluationTimeLimitBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents DefinitionTypeLabel As System.Windows.Forms.Label
    Friend WithEvents DefinitionTypeBox As System.Windows.Forms.TextBox
    Friend WithEvents NewLineAsCRLFCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents PictureAsTextCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents DefaultEvaluationTimeLimitLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' This box is also a NumericUpDown, so it has the same Decimal value and Minimum/Maximum
    ''' clamping as EvaluationTimeLimitBox. It needs the same conversion wherever its value is
    ''' passed on.
    ''' </summary>
    Friend WithEvents DefaultEvaluationTimeLimitBox As System.Windows.Forms.NumericUpDown
End Class
