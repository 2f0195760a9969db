<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInternalFunctions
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
        Me.ButtonShowBaseDataSet = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.ButtonTest = New System.Windows.Forms.Button()
        Me.ButtonShowSessionDataset = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelDatabasePath = New System.Windows.Forms.Label()
        Me.ButtonUnlockXMLFiles = New System.Windows.Forms.Button()
        Me.ButtonExportBaseDataSetSchema = New System.Windows.Forms.Button()
        Me.ButtonExportSessionDataset = New System.Windows.Forms.Button()
        Me.ButtonSetPersonalNoMappings = New System.Windows.Forms.Button()
        Me.ButtonSetCostCenterMappings = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ButtonShowBaseDataSet
        '
        Me.ButtonShowBaseDataSet.Location = New System.Drawing.Point(14, 31)
        Me.ButtonShowBaseDataSet.Name = "ButtonShowBaseDataSet"
        Me.ButtonShowBaseDataSet.Size = New System.Drawing.Size(237, 37)
        Me.ButtonShowBaseDataSet.TabIndex = 2
        Me.ButtonShowBaseDataSet.Text = "Base-Dataset anzeigen"
        Me.ButtonShowBaseDataSet.UseVisualStyleBackColor = True
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Location = New System.Drawing.Point(804, 504)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(78, 27)
        Me.OK_Button.TabIndex = 4
        Me.OK_Button.Text = "OK"
        '
        'ButtonTest
        '
        Me.ButtonTest.Location = New System.Drawing.Point(587, 31)
        Me.ButtonTest.Name = "ButtonTest"
        Me.ButtonTest.Size = New System.Drawing.Size(273, 37)
        Me.ButtonTest.TabIndex = 14
        Me.ButtonTest.Text = "Test"
        Me.ButtonTest.UseVisualStyleBackColor = True
        '
        'ButtonShowSessionDataset
        '
        Me.ButtonShowSessionDataset.Location = New System.Drawing.Point(12, 85)
        Me.ButtonShowSessionDataset.Name = "ButtonShowSessionDataset"
        Me.ButtonShowSessionDataset.Size = New System.Drawing.Size(237, 37)
        Me.ButtonShowSessionDataset.TabIndex = 17
        Me.ButtonShowSessionDataset.Text = "Session-Dataset anzeigen"
        Me.ButtonShowSessionDataset.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 420)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(173, 15)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Aktuelles Database-Verzeichnis:"
        '
        'LabelDatabasePath
        '
        Me.LabelDatabasePath.Location = New System.Drawing.Point(191, 420)
        Me.LabelDatabasePath.Name = "LabelDatabasePath"
        Me.LabelDatabasePath.Size = New System.Drawing.Size(691, 15)
        Me.LabelDatabasePath.TabIndex = 19
        Me.LabelDatabasePath.Text = "Label4"
        '
        'ButtonUnlockXMLFiles
        '
        Me.ButtonUnlockXMLFiles.Location = New System.Drawing.Point(14, 143)
        Me.ButtonUnlockXMLFiles.Name = "ButtonUnlockXMLFiles"
        Me.ButtonUnlockXMLFiles.Size = New System.Drawing.Size(237, 37)
        Me.ButtonUnlockXMLFiles.TabIndex = 23
        Me.ButtonUnlockXMLFiles.Text = "XML Sperrdateien zurücksetzen"
        Me.ButtonUnlockXMLFiles.UseVisualStyleBackColor = True
        '
        'ButtonExportBaseDataSetSchema
        '
        Me.ButtonExportBaseDataSetSchema.Location = New System.Drawing.Point(587, 85)
        Me.ButtonExportBaseDataSetSchema.Name = "ButtonExportBaseDataSetSchema"
        Me.ButtonExportBaseDataSetSchema.Size = New System.Drawing.Size(273, 37)
        Me.ButtonExportBaseDataSetSchema.TabIndex = 21
        Me.ButtonExportBaseDataSetSchema.Text = "Base-Dataset-Schema exportieren"
        Me.ButtonExportBaseDataSetSchema.UseVisualStyleBackColor = True
        '
        'ButtonExportSessionDataset
        '
        Me.ButtonExportSessionDataset.Location = New System.Drawing.Point(587, 143)
        Me.ButtonExportSessionDataset.Name = "ButtonExportSessionDataset"
        Me.ButtonExportSessionDataset.Size = New System.Drawing.Size(273, 37)
        Me.ButtonExportSessionDataset.TabIndex = 22
        Me.ButtonExportSessionDataset.Text = "Session-Dataset-Schema exportieren"
        Me.ButtonExportSessionDataset.UseVisualStyleBackColor = True
        '
        'ButtonSetPersonalNoMappings
        '
        Me.ButtonSetPersonalNoMappings.Location = New System.Drawing.Point(14, 215)
        Me.ButtonSetPersonalNoMappings.Name = "ButtonSetPersonalNoMappings"
        Me.ButtonSetPersonalNoMappings.Size = New System.Drawing.Size(237, 37)
        Me.ButtonSetPersonalNoMappings.TabIndex = 24
        Me.ButtonSetPersonalNoMappings.Text = "Addison-Personal-Nrn. setzen"
        Me.ButtonSetPersonalNoMappings.UseVisualStyleBackColor = True
        '
        'ButtonSetCostCenterMappings
        '
        Me.ButtonSetCostCenterMappings.Location = New System.Drawing.Point(12, 261)
        Me.ButtonSetCostCenterMappings.Name = "ButtonSetCostCenterMappings"
        Me.ButtonSetCostCenterMappings.Size = New System.Drawing.Size(237, 37)
        Me.ButtonSetCostCenterMappings.TabIndex = 25
        Me.ButtonSetCostCenterMappings.Text = "Addison-Kostenstellen setzen"
        Me.ButtonSetCostCenterMappings.UseVisualStyleBackColor = True
        '
        'frmInternalFunctions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(896, 545)
        Me.Controls.Add(Me.ButtonSetCostCenterMappings)
        Me.Controls.Add(Me.ButtonSetPersonalNoMappings)
        Me.Controls.Add(Me.ButtonUnlockXMLFiles)
        Me.Controls.Add(Me.ButtonExportSessionDataset)
        Me.Controls.Add(Me.ButtonExportBaseDataSetSchema)
        Me.Controls.Add(Me.LabelDatabasePath)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ButtonShowSessionDataset)
        Me.Controls.Add(Me.ButtonTest)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.ButtonShowBaseDataSet)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInternalFunctions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Interne Funktionen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonShowBaseDataSet As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents ButtonTest As System.Windows.Forms.Button
    Friend WithEvents ButtonShowSessionDataset As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelDatabasePath As System.Windows.Forms.Label
    Friend WithEvents ButtonUnlockXMLFiles As System.Windows.Forms.Button
    Friend WithEvents ButtonExportBaseDataSetSchema As System.Windows.Forms.Button
    Friend WithEvents ButtonExportSessionDataset As System.Windows.Forms.Button
    Friend WithEvents ButtonSetPersonalNoMappings As System.Windows.Forms.Button
    Friend WithEvents ButtonSetCostCenterMappings As System.Windows.Forms.Button

End Class
