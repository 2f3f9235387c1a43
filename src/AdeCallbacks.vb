''' <summary>
''' The callback object that a CAEngineTreeNode registers with its engine. It keeps the main form
''' until the engine is released.
''' </summary>
Public Class AdeCallbacks
    Private m_mainForm As AdeTestForm

    Public Sub New(ByVal mainForm As AdeTestForm)
        m_mainForm = mainForm
    End Sub

    Public Sub Closing()
        m_mainForm = Nothing
    End Sub
End Class
