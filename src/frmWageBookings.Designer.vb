<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWageBookings
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabelSourceFile = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripComboBoxSourceFile = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabelPeriod = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripComboBoxPeriod = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonSetFilter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonRemoveFilter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonDeleteRow = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonToExcel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabelCounts = New System.Windows.Forms.ToolStripLabel()
        Me.DataGridview1 = New ixnoviaUniversal.DataGridview()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridview1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabelSourceFile, Me.ToolStripComboBoxSourceFile, Me.ToolStripLabelPeriod, Me.ToolStripComboBoxPeriod, Me.ToolStripSeparator2, Me.ToolStripButtonSetFilter, Me.ToolStripButtonRemoveFilter, Me.ToolStripButtonDeleteRow, Me.ToolStripSeparator1, Me.ToolStripButtonToExcel, Me.ToolStripSeparator3, Me.ToolStripLabelCounts})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1441, 43)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabelSourceFile
        '
        Me.ToolStripLabelSourceFile.Name = "ToolStripLabelSourceFile"
        Me.ToolStripLabelSourceFile.Size = New System.Drawing.Size(90, 40)
        Me.ToolStripLabelSourceFile.Text = "Arbeitsmappe:"
        '
        'ToolStripComboBoxSourceFile
        '
        Me.ToolStripComboBoxSourceFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBoxSourceFile.Name = "ToolStripComboBoxSourceFile"
        Me.ToolStripComboBoxSourceFile.Size = New System.Drawing.Size(160, 43)
        '
        'ToolStripLabelPeriod
        '
        Me.ToolStripLabelPeriod.Name = "ToolStripLabelPeriod"
        Me.ToolStripLabelPeriod.Size = New System.Drawing.Size(60, 40)
        Me.ToolStripLabelPeriod.Text = "Periode:"
        '
        'ToolStripComboBoxPeriod
        '
        Me.ToolStripComboBoxPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBoxPeriod.Name = "ToolStripComboBoxPeriod"
        Me.ToolStripComboBoxPeriod.Size = New System.Drawing.Size(80, 43)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 43)
        '
        'ToolStripButtonSetFilter
        '
        Me.ToolStripButtonSetFilter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonSetFilter.Name = "ToolStripButtonSetFilter"
        Me.ToolStripButtonSetFilter.Size = New System.Drawing.Size(132, 40)
        Me.ToolStripButtonSetFilter.Text = "Fehlerhafte anzeigen"
        Me.ToolStripButtonSetFilter.ToolTipText = "Zeigt nur die fehlerhaften Zeilen an."
        '
        'ToolStripButtonRemoveFilter
        '
        Me.ToolStripButtonRemoveFilter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonRemoveFilter.Name = "ToolStripButtonRemoveFilter"
        Me.ToolStripButtonRemoveFilter.Size = New System.Drawing.Size(90, 40)
        Me.ToolStripButtonRemoveFilter.Text = "Alle anzeigen"
        Me.ToolStripButtonRemoveFilter.ToolTipText = "Hebt den Filter auf und zeigt alle Zeilen an."
        '
        'ToolStripButtonDeleteRow
        '
        Me.ToolStripButtonDeleteRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonDeleteRow.Name = "ToolStripButtonDeleteRow"
        Me.ToolStripButtonDeleteRow.Size = New System.Drawing.Size(84, 40)
        Me.ToolStripButtonDeleteRow.Text = "Zeile löschen"
        Me.ToolStripButtonDeleteRow.ToolTipText = "Löscht die aktuelle Zeile (Entf bei markierter Zeile)."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 43)
        '
        'ToolStripButtonToExcel
        '
        Me.ToolStripButtonToExcel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonToExcel.Name = "ToolStripButtonToExcel"
        Me.ToolStripButtonToExcel.Size = New System.Drawing.Size(72, 40)
        Me.ToolStripButtonToExcel.Text = "Nach Excel"
        Me.ToolStripButtonToExcel.ToolTipText = "Übergibt die angezeigten Zeilen an Excel."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 43)
        '
        'ToolStripLabelCounts
        '
        Me.ToolStripLabelCounts.Name = "ToolStripLabelCounts"
        Me.ToolStripLabelCounts.Size = New System.Drawing.Size(12, 40)
        Me.ToolStripLabelCounts.Text = ""
        '
        'DataGridview1
        '
        Me.DataGridview1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridview1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridview1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridview1.Location = New System.Drawing.Point(0, 43)
        Me.DataGridview1.Name = "DataGridview1"
        Me.DataGridview1.OpenCombosOnCellMouseClick = True
        Me.DataGridview1.Size = New System.Drawing.Size(1441, 418)
        Me.DataGridview1.TabIndex = 1
        '
        'frmWageBookings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1441, 461)
        Me.Controls.Add(Me.DataGridview1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmWageBookings"
        Me.Text = "Lohnbuchungen"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridview1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripLabelSourceFile As ToolStripLabel
    Friend WithEvents ToolStripComboBoxSourceFile As ToolStripComboBox
    Friend WithEvents ToolStripLabelPeriod As ToolStripLabel
    Friend WithEvents ToolStripComboBoxPeriod As ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripButtonSetFilter As ToolStripButton
    Friend WithEvents ToolStripButtonRemoveFilter As ToolStripButton
    Friend WithEvents ToolStripButtonDeleteRow As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripButtonToExcel As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripLabelCounts As ToolStripLabel
    Friend WithEvents DataGridview1 As ixnoviaUniversal.DataGridview
End Class
