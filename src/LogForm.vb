''' <summary>
''' The window that View Log opens for one engine node, showing the engine's Log.
''' </summary>
Public Class LogForm
    Inherits System.Windows.Forms.Form

    Private m_engineNode As CAEngineTreeNode

    Friend Sub New(ByVal engineNode As CAEngineTreeNode)
        MyBase.New()
        InitializeComponent()
        m_engineNode = engineNode
        Text = "Log of " + engineNode.Text
    End Sub

    Friend WithEvents LogBox As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LogBox = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'LogBox
        '
        Me.LogBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogBox.Multiline = True
        Me.LogBox.Name = "LogBox"
        Me.LogBox.ReadOnly = True
        Me.LogBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.LogBox.TabIndex = 0
        '
        'LogForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.Controls.Add(Me.LogBox)
        Me.Name = "LogForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ' The engine node's View Log then opens a new window.
    Private Sub LogForm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        m_engineNode.m_logWnd = Nothing
    End Sub
End Class
