<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMandateSettings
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMandateSettings))
    Me.btnSelectExportFolder = New System.Windows.Forms.Button()
    Me.txtExportFolder = New System.Windows.Forms.TextBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.btnSelectArchiveRootFolder = New System.Windows.Forms.Button()
    Me.txtArchiveRootFolder = New System.Windows.Forms.TextBox()
    Me.Label18 = New System.Windows.Forms.Label()
    Me.btnSelectImportFolder = New System.Windows.Forms.Button()
    Me.txtImportFolder = New System.Windows.Forms.TextBox()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.txtBoxMandateNo = New System.Windows.Forms.TextBox()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.txtBoxMandateName = New System.Windows.Forms.TextBox()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.SuspendLayout()
    '
    'btnSelectExportFolder
    '
    Me.btnSelectExportFolder.CausesValidation = False
    Me.btnSelectExportFolder.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnSelectExportFolder.Image = CType(resources.GetObject("btnSelectExportFolder.Image"), System.Drawing.Image)
    Me.btnSelectExportFolder.Location = New System.Drawing.Point(761, 153)
    Me.btnSelectExportFolder.Name = "btnSelectExportFolder"
    Me.btnSelectExportFolder.Size = New System.Drawing.Size(42, 26)
    Me.btnSelectExportFolder.TabIndex = 5
    Me.btnSelectExportFolder.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
    Me.btnSelectExportFolder.UseVisualStyleBackColor = True
    '
    'txtExportFolder
    '
    Me.txtExportFolder.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtExportFolder.Location = New System.Drawing.Point(274, 155)
    Me.txtExportFolder.Multiline = True
    Me.txtExportFolder.Name = "txtExportFolder"
    Me.txtExportFolder.Size = New System.Drawing.Size(481, 23)
    Me.txtExportFolder.TabIndex = 4
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.Location = New System.Drawing.Point(9, 158)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(244, 15)
    Me.Label3.TabIndex = 16
    Me.Label3.Text = "Verzeichnis für Bereitst.  Addison-Lohndaten:"
    '
    'btnSelectArchiveRootFolder
    '
    Me.btnSelectArchiveRootFolder.CausesValidation = False
    Me.btnSelectArchiveRootFolder.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnSelectArchiveRootFolder.Image = CType(resources.GetObject("btnSelectArchiveRootFolder.Image"), System.Drawing.Image)
    Me.btnSelectArchiveRootFolder.Location = New System.Drawing.Point(761, 190)
    Me.btnSelectArchiveRootFolder.Name = "btnSelectArchiveRootFolder"
    Me.btnSelectArchiveRootFolder.Size = New System.Drawing.Size(42, 26)
    Me.btnSelectArchiveRootFolder.TabIndex = 7
    Me.btnSelectArchiveRootFolder.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
    Me.btnSelectArchiveRootFolder.UseVisualStyleBackColor = True
    '
    'txtArchiveRootFolder
    '
    Me.txtArchiveRootFolder.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtArchiveRootFolder.Location = New System.Drawing.Point(274, 191)
    Me.txtArchiveRootFolder.Name = "txtArchiveRootFolder"
    Me.txtArchiveRootFolder.Size = New System.Drawing.Size(481, 23)
    Me.txtArchiveRootFolder.TabIndex = 6
    '
    'Label18
    '
    Me.Label18.AutoSize = True
    Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label18.Location = New System.Drawing.Point(122, 196)
    Me.Label18.Name = "Label18"
    Me.Label18.Size = New System.Drawing.Size(133, 15)
    Me.Label18.TabIndex = 19
    Me.Label18.Text = "Archiv-Basisverzeichnis:"
    '
    'btnSelectImportFolder
    '
    Me.btnSelectImportFolder.CausesValidation = False
    Me.btnSelectImportFolder.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnSelectImportFolder.Image = CType(resources.GetObject("btnSelectImportFolder.Image"), System.Drawing.Image)
    Me.btnSelectImportFolder.Location = New System.Drawing.Point(761, 117)
    Me.btnSelectImportFolder.Name = "btnSelectImportFolder"
    Me.btnSelectImportFolder.Size = New System.Drawing.Size(42, 26)
    Me.btnSelectImportFolder.TabIndex = 3
    Me.btnSelectImportFolder.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
    Me.btnSelectImportFolder.UseVisualStyleBackColor = True
    '
    'txtImportFolder
    '
    Me.txtImportFolder.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtImportFolder.Location = New System.Drawing.Point(274, 119)
    Me.txtImportFolder.Name = "txtImportFolder"
    Me.txtImportFolder.Size = New System.Drawing.Size(481, 23)
    Me.txtImportFolder.TabIndex = 2
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label9.Location = New System.Drawing.Point(143, 122)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(110, 15)
    Me.Label9.TabIndex = 13
    Me.Label9.Text = "Import-Verzeichnis:"
    '
    'txtBoxMandateNo
    '
    Me.txtBoxMandateNo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtBoxMandateNo.Location = New System.Drawing.Point(274, 61)
    Me.txtBoxMandateNo.Name = "txtBoxMandateNo"
    Me.txtBoxMandateNo.Size = New System.Drawing.Size(65, 23)
    Me.txtBoxMandateNo.TabIndex = 1
    Me.txtBoxMandateNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.Location = New System.Drawing.Point(164, 64)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(89, 15)
    Me.Label7.TabIndex = 24
    Me.Label7.Text = "Mandanten-Nr:"
    '
    'txtBoxMandateName
    '
    Me.txtBoxMandateName.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtBoxMandateName.Location = New System.Drawing.Point(274, 23)
    Me.txtBoxMandateName.Name = "txtBoxMandateName"
    Me.txtBoxMandateName.Size = New System.Drawing.Size(261, 23)
    Me.txtBoxMandateName.TabIndex = 0
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.Location = New System.Drawing.Point(145, 26)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(108, 15)
    Me.Label6.TabIndex = 22
    Me.Label6.Text = "Mandanten-Name:"
    '
    'frmMandateSettings
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.AutoSize = True
    Me.CausesValidation = False
    Me.ClientSize = New System.Drawing.Size(899, 628)
    Me.Controls.Add(Me.txtBoxMandateNo)
    Me.Controls.Add(Me.Label7)
    Me.Controls.Add(Me.txtBoxMandateName)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.btnSelectExportFolder)
    Me.Controls.Add(Me.txtExportFolder)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.btnSelectArchiveRootFolder)
    Me.Controls.Add(Me.txtArchiveRootFolder)
    Me.Controls.Add(Me.Label18)
    Me.Controls.Add(Me.btnSelectImportFolder)
    Me.Controls.Add(Me.txtImportFolder)
    Me.Controls.Add(Me.Label9)
    Me.Name = "frmMandateSettings"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.Text = "frmMandateSettings"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents btnSelectExportFolder As Button
  Friend WithEvents txtExportFolder As TextBox
  Friend WithEvents Label3 As Label
  Friend WithEvents btnSelectArchiveRootFolder As Button
  Friend WithEvents txtArchiveRootFolder As TextBox
  Friend WithEvents Label18 As Label
  Friend WithEvents btnSelectImportFolder As Button
  Friend WithEvents txtImportFolder As TextBox
  Friend WithEvents Label9 As Label
  Friend WithEvents txtBoxMandateNo As TextBox
  Friend WithEvents Label7 As Label
  Friend WithEvents txtBoxMandateName As TextBox
  Friend WithEvents Label6 As Label
End Class
