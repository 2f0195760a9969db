<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLog))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonSetDone = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonRemoveFilter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonSetFilter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonShowWorkSheet = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonShowWageBookings = New System.Windows.Forms.ToolStripButton()
        Me.DataGridview1 = New ixnoviaUniversal.DataGridview()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridview1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonSetDone, Me.ToolStripSeparator2, Me.ToolStripButtonRemoveFilter, Me.ToolStripButtonSetFilter, Me.ToolStripSeparator1, Me.ToolStripButtonShowWorkSheet, Me.ToolStripButtonShowWageBookings})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1441, 43)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonSetDone
        '
        Me.ToolStripButtonSetDone.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonSetDone.Image = CType(resources.GetObject("ToolStripButtonSetDone.Image"), System.Drawing.Image)
        Me.ToolStripButtonSetDone.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSetDone.Name = "ToolStripButtonSetDone"
        Me.ToolStripButtonSetDone.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButtonSetDone.Text = "ToolStripButton1"
        Me.ToolStripButtonSetDone.ToolTipText = "Setzt alle Protokolleintrräge der aktuellen Excel-Datei auf ""erledigt"""
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 43)
        '
        'ToolStripButtonRemoveFilter
        '
        Me.ToolStripButtonRemoveFilter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonRemoveFilter.Image = CType(resources.GetObject("ToolStripButtonRemoveFilter.Image"), System.Drawing.Image)
        Me.ToolStripButtonRemoveFilter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonRemoveFilter.Name = "ToolStripButtonRemoveFilter"
        Me.ToolStripButtonRemoveFilter.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButtonRemoveFilter.Text = "ToolStripButton1"
        Me.ToolStripButtonRemoveFilter.ToolTipText = "Hebt den aktuellen Filter auf und zeigt alle Protkolleinträge an."
        '
        'ToolStripButtonSetFilter
        '
        Me.ToolStripButtonSetFilter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonSetFilter.Image = CType(resources.GetObject("ToolStripButtonSetFilter.Image"), System.Drawing.Image)
        Me.ToolStripButtonSetFilter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSetFilter.Name = "ToolStripButtonSetFilter"
        Me.ToolStripButtonSetFilter.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButtonSetFilter.Text = "Zeigt nur Fehlermeldungen an."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 43)
        '
        'ToolStripButtonShowWorkSheet
        '
        Me.ToolStripButtonShowWorkSheet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonShowWorkSheet.Image = CType(resources.GetObject("ToolStripButtonShowWorkSheet.Image"), System.Drawing.Image)
        Me.ToolStripButtonShowWorkSheet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonShowWorkSheet.Name = "ToolStripButtonShowWorkSheet"
        Me.ToolStripButtonShowWorkSheet.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButtonShowWorkSheet.Text = "ToolStripButton1"
        Me.ToolStripButtonShowWorkSheet.ToolTipText = "Zeigt die Excel-Tabelle des ausgewählten Logeintrags an (F1)."
        '
        'ToolStripButtonShowWageBookings
        '
        Me.ToolStripButtonShowWageBookings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonShowWageBookings.Image = CType(resources.GetObject("ToolStripButtonShowWageBookings.Image"), System.Drawing.Image)
        Me.ToolStripButtonShowWageBookings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonShowWageBookings.Name = "ToolStripButtonShowWageBookings"
        Me.ToolStripButtonShowWageBookings.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButtonShowWageBookings.Text = "ToolStripButtonShowWageBookings"
        Me.ToolStripButtonShowWageBookings.ToolTipText = "Zeigt die Lohnbuchungen der Tabelle des aktuellen Logeintrags an (F4)"
        '
        'DataGridview1
        '
        Me.DataGridview1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridview1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridview1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridview1.Location = New System.Drawing.Point(0, 43)
        Me.DataGridview1.Name = "DataGridview1"
        Me.DataGridview1.OpenCombosOnCellMouseClick = True
        Me.DataGridview1.Size = New System.Drawing.Size(1441, 218)
        Me.DataGridview1.TabIndex = 3
        '
        'frmLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1441, 261)
        Me.Controls.Add(Me.DataGridview1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmLog"
        Me.Text = "frmLog"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridview1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub

    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButtonRemoveFilter As ToolStripButton
    Friend WithEvents ToolStripButtonSetFilter As ToolStripButton
    Friend WithEvents DataGridview1 As ixnoviaUniversal.DataGridview
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripButtonShowWorkSheet As ToolStripButton
    Friend WithEvents ToolStripButtonSetDone As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripButtonShowWageBookings As ToolStripButton
End Class
