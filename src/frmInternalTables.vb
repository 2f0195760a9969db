Friend Class frmInternalTables

#Region " Windows Form Designer generated code "

    Friend Sub New(DataSetToShow As DataSet)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        _DataSetToShow = DataSetToShow

        Dim myTableNames As New ArrayList
        Dim myTable As DataTable

        For Each myTable In _DataSetToShow.Tables

            myTableNames.Add(myTable.TableName)

        Next

        ' Names are sorted for display; the grid looks each table up by name, so this order does
        ' not matter.
        myTableNames.Sort()

        ToolStripComboBoxTables.ComboBox.DataSource = myTableNames

        WindowState = FormWindowState.Maximized

    End Sub

#End Region

    Private _DataSetToShow As DataSet = Nothing
    Private Sub frmInternalTables_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        _HasShown = True
        ' Shows the table that the constructor's binding selected.
        ToolStripComboBoxTables_SelectedIndexChanged(Nothing, Nothing)
    End Sub
    Private _HasShown As Boolean = False

    ''' <summary>
    ''' Selection changes before the form is shown are ignored, including the one raised by binding
    ''' the list in the constructor; Shown then shows that selection.
    ''' </summary>
    Private Sub ToolStripComboBoxTables_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ToolStripComboBoxTables.SelectedIndexChanged

        If _HasShown Then

            DataGridView1.ShowRowErrors = True
            DataGridView1.RowTemplate.MinimumHeight = 25

            DataGridView1.DataSource = _DataSetToShow.Tables(ToolStripComboBoxTables.ComboBox.SelectedItem.ToString)
            DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True

        End If

    End Sub

End Class
