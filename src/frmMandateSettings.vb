' Shows a mandate's settings as a borderless form meant to be hosted inside another control, with
' five text boxes bound straight to columns of the logic object's settings row, so edits reach the
' row without manual copying. The folder buttons open a folder picker, write the chosen path into
' the matching box and recheck the whole form. All checks go to the logic object's Validate, which
' marks faults on one shared ErrorProvider. A flag lets per-field checks run only after the form
' has been shown or made visible again, and stops them while it is hidden or a field check is
' running.
Option Explicit On
Option Strict On

Imports ixnoviaUniversal
Imports System.IO

Friend Class frmMandateSettings
  
  Private WithEvents _MandateSettings As clsMandateSettings
  
  Private _Converter As clsConverterBase
  Private _ErrorProvider As ErrorProvider
  Private _Messenger As Messenger
  
  ''' <summary>
  ''' Gates txtBox_Validating: false until the first Shown/VisibleChanged, false while hidden, and
  ''' briefly false inside ValidateField.
  ''' </summary>
  Private _DoValidateEvents As Boolean
  ''' <summary>
  ''' Marks that the first Shown/VisibleChanged has passed, which validates regardless of the
  ''' Visible value.
  ''' </summary>
  Private _HasShown As Boolean
  
  Friend Sub New(ByVal LogicObject As clsMandateSettings)
  
    ' Dieser Aufruf ist für den Designer erforderlich.
    InitializeComponent()

    ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    MyBase.TopLevel = False
    ' Together with TopLevel turned off above, filling and losing the border let the form sit
    ' inside a host control like a panel.
    MyBase.Dock = System.Windows.Forms.DockStyle.Fill
    MyBase.FormBorderStyle = Windows.Forms.FormBorderStyle.None
    
    _MandateSettings = LogicObject
    
    ' The converter sits two Parent levels above the settings object and supplies the Messenger
    ' kept here.
    _Converter = _MandateSettings.Parent.Parent
    _Messenger = _Converter.Messenger
    
    _ErrorProvider = New ErrorProvider()
    ' NeverBlink shows the error icon steadily instead of blinking (BlinkRate 0 fails under Mono).
    _ErrorProvider.BlinkStyle = ErrorBlinkStyle.NeverBlink
    
    Call SetDataBindings()
    
  End Sub
  
  ''' <summary>
  ''' Each box is cleared before binding, because adding a second Text binding to the same control
  ''' raises an exception when this runs again.
  ''' </summary>
  Private Sub SetDataBindings()
    
    With txtBoxMandateName.DataBindings
      Call .Clear()
      Call .Add("Text", _MandateSettings.MandateSettingsRow, "MandateName")
    End With
    
    With txtBoxMandateNo.DataBindings
      Call .Clear()
      Call .Add("Text", _MandateSettings.MandateSettingsRow, "MandateNo")
    End With

    With txtImportFolder.DataBindings
      Call .Clear()
      Call .Add("Text", _MandateSettings.MandateSettingsRow, "ImportPath")
    End With
    
    With txtExportFolder.DataBindings
      Call .Clear()
      Call .Add("Text", _MandateSettings.MandateSettingsRow, "ExportPath")
    End With

    With txtArchiveRootFolder.DataBindings
      Call .Clear()
      Call .Add("Text", _MandateSettings.MandateSettingsRow, "ArchiveRootPath")
    End With
  
  End Sub
  
  Friend ReadOnly Property LogicObject As clsMandateSettings
    Get
      Return _MandateSettings
    End Get
  End Property
  
  ''' <summary>
  ''' Iteriert rekursiv über alle Controls und stößt deren Validierung an.
  ''' </summary>
  Private Sub ValidateForm(ByVal Controls As Control.ControlCollection)
    ' Nothing means start at the form's own controls, and the recursion then walks into every
    ' container's children. Validate gets False here, where ValidateField passes True.
    If Controls Is Nothing Then Controls = Me.Controls
    For Each ctrl As Control In Controls
      _MandateSettings.Validate(ctrl, _ErrorProvider, False)
      If ctrl.Controls IsNot Nothing Then ValidateForm(ctrl.Controls)
    Next
  End Sub
  
  Private Function ValidateField(ByVal sender As Object) As Boolean
    Dim IsValid As Boolean = True
    If sender IsNot Nothing AndAlso TypeOf sender Is Control Then
      ' A MessageID other than -1 counts as a failed check.
      ' No field is checked again while the message is open (Mono raises Validating when it takes the focus).
      _DoValidateEvents = False
      If _MandateSettings.Validate(DirectCast(sender, Control), _ErrorProvider, True).MessageID <> -1 Then IsValid = False
      _DoValidateEvents = True
    End If 
    Return IsValid
  End Function
  
  Private Sub btnSelectImportFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectImportFolder.Click
    SelectPath("Importpfad auswählen", txtImportFolder)
  End Sub
    
  Private Sub btnSelectExportFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectExportFolder.Click
    SelectPath("Exportpfad auswählen", txtExportFolder)
  End Sub
    
  Private Sub btnSelectArchiveRootFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectArchiveRootFolder.Click
    SelectPath("Archivbasispfad auswählen", txtArchiveRootFolder)
  End Sub
  
  Private Sub SelectPath(ByVal Caption As String, ByVal CurrentTextBox As TextBox)
    
    Dim dlg As New FolderBrowserDialog()
    dlg.ShowNewFolderButton = False
    dlg.Description = Caption

    Dim CurrentFolder As String = CurrentTextBox.Text.Trim
    If CurrentFolder.Length > 0 Then
      ' Only an existing folder is preselected, so an empty or missing path leaves the dialog at
      ' its default.
      If Directory.Exists(CurrentFolder) Then dlg.SelectedPath = CurrentFolder
    End If
    
    If dlg.ShowDialog() = DialogResult.OK Then
      CurrentTextBox.Text = dlg.SelectedPath
      ' The whole form is checked again, not just this box, so every error icon matches the new
      ' path.
      Call CurrentTextBox.Focus()
      Call ValidateForm(Nothing)
    End If
    
    ' Disposed whether the dialog was confirmed or cancelled.
    Call dlg.Dispose()
      
  End Sub
  
  Private Sub txtBox_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtExportFolder.Validating, txtArchiveRootFolder.Validating, txtImportFolder.Validating, txtBoxMandateNo.Validating, txtBoxMandateName.Validating
    ' Cancel stays false, so a failed check only shows the icon and never keeps the focus in the
    ' box.
    e.Cancel = False
    If _DoValidateEvents Then Call ValidateField(sender)
  End Sub
  
  Private Sub frmMandateSettings_Shown_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged, MyBase.Shown
    
    Dim eventenabled As Boolean = True
    
    ' Example: the first event validates and enables checks. Later, becoming visible does the
    ' same, and becoming hidden turns checks off without validating.
    If _HasShown = False Then
      _HasShown = True
    ElseIf Me.Visible = False Then
      eventenabled = False
    End If
    
    If eventenabled Then
      ValidateForm(Nothing)
      _DoValidateEvents = True
    Else
      _DoValidateEvents = False
    End If
  
  End Sub
  
  
End Class
