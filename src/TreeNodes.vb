Imports ADEW

''' <summary>
''' A table from the engine: the grid shows one row per dimension, the index name and the
''' subscript the user types.
''' </summary>
Class CATableTreeNode
    Inherits ADETreeNode
    Public m_tab As CATable
    Public m_dataTable As DataTable
    Public m_bTabular As Boolean

    Public Sub New(ByVal tab As CATable, ByVal tabular As Boolean)
        m_tab = tab
        m_bTabular = tabular
        Text = "CATable[" + tab.Name + "]"
        m_dataTable = New DataTable("Subscripts")
        m_dataTable.Columns.Add("Index", GetType(String))
        m_dataTable.Columns.Add("Item", GetType(String))
        For i As Integer = 1 To tab.NumDims
            m_dataTable.Rows.Add(tab.IndexName(i), "")
        Next
        m_dataTable.Columns(0).ReadOnly = True
    End Sub

    Public Overrides Sub Release()
        MyBase.Release()
        ReleaseComObject(m_tab)
        m_tab = Nothing
    End Sub

    Public Overrides Sub UpdatePanel(ByVal form As AdeTestForm)
        form.NumDimsBox.Text = m_tab.NumDims.ToString
        form.TableTypeBox.Text = m_tab.TableType
        form.TableGrid.DataSource = m_dataTable
        form.UpdateButton.Visible = m_bTabular
        form.CATablePanel.Visible = True
    End Sub
End Class

Class CAIndexTreeNode
    Inherits ADETreeNode
    Public m_indObj As CAIndex

    Public Sub New(ByVal index As CAIndex)
        m_indObj = index
        Text = "CAIndex[" + index.Name + "]"
    End Sub

    Public Overrides Sub Release()
        MyBase.Release()
        ReleaseComObject(m_indObj)
        m_indObj = Nothing
    End Sub

    Public Overrides Sub UpdatePanel(ByVal form As AdeTestForm)
        form.IndexNameBox.Text = m_indObj.Name
        form.IndexElementsBox.Text = m_indObj.IndexElements.ToString
        form.CAIndexPanel.Visible = True
    End Sub
End Class

Class CARenderingStyleTreeNode
    Inherits ADETreeNode
    Public m_rsObj As CARenderingStyle

    Public Sub New(ByVal rs As CARenderingStyle)
        m_rsObj = rs
    End Sub

    Public Overrides Sub Release()
        MyBase.Release()
        ReleaseComObject(m_rsObj)
        m_rsObj = Nothing
    End Sub

    Public Overrides Sub UpdatePanel(ByVal form As AdeTestForm)
        form.GeneralExpressionCheckbox.Checked = m_rsObj.GeneralExpression
        form.NumberAsTextCheckbox.Checked = m_rsObj.NumberAsText
        form.FullPrecisionCheckbox.Checked = m_rsObj.FullPrecision
        form.ReferenceAsTextCheckbox.Checked = m_rsObj.ReferenceAsText
        form.NewLineAsCRLFCheckbox.Checked = m_rsObj.NewLineAsCRLF
        form.PictureAsTextCheckbox.Checked = m_rsObj.PictureAsText
        form.DateTimeAsRealCheckBox.Checked = m_rsObj.DateTimeAsReal
        ' The inverse of StringQuotesRadio_CheckedChanged and HandleFormatRadio_CheckedChanged.
        Select Case m_rsObj.StringQuotes
            Case 2 : form.DoubleQuoteRadio.Checked = True
            Case 1 : form.SingleQuoteRadio.Checked = True
            Case Else : form.NoQuotesRadio.Checked = True
        End Select
        Select Case m_rsObj.HandleFormat
            Case 1 : form.VarTermCAObjectRadio.Checked = True
            Case 2 : form.VarTermTitleRadio.Checked = True
            Case 3 : form.VarTermSentenceCaseRadio.Checked = True
            Case Else : form.VarTermIdentRadio.Checked = True
        End Select
        form.CARenderingStylePanel.Visible = True
    End Sub
End Class

Class ImageViewNode
    Inherits ADETreeNode
    Public m_image As Image

    Public Sub New(ByVal image As Image)
        m_image = image
    End Sub

    Public Overrides Sub UpdatePanel(ByVal form As AdeTestForm)
        form.ImageBox.Image = m_image
        form.ImageView.Visible = True
    End Sub
End Class
