' Stand-in for the maker's shared library ixnoviaUniversal (which can't be had): the Messenger,
' written from the program's callers. It reads the program's message file:
'   <Messages>
'     <Message ID="744" Type="Error" Title="Mandant">Text with {0} placeholders</Message>
'   </Messages>
' Type is one of Information, Warning, Error, Question.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports System.Xml
Imports Microsoft.VisualBasic

Namespace ixnoviaUniversal

    Public Class Messenger

        Private _Messages As New Dictionary(Of Integer, MessengerMessage)

        ''' <summary>
        ''' Test hook: when set, Show calls it with (ID, formatted text) instead of showing a message
        ''' box and returns its answer. Nothing = really show the message box.
        ''' </summary>
        Public Shared Property AnswerForTests As Func(Of Integer, String, MsgBoxResult)

        ''' <summary>
        ''' Reads the message file. A file that can't be read or holds a faulty entry throws.
        ''' </summary>
        Public Sub LoadMessageFile(ByVal Path As String)
            Dim Doc As New XmlDocument
            Doc.Load(Path)

            Dim Messages As New Dictionary(Of Integer, MessengerMessage)
            For Each Node As XmlElement In Doc.DocumentElement.SelectNodes("Message")
                Dim ID As Integer = Integer.Parse(Node.GetAttribute("ID").Trim, Globalization.CultureInfo.InvariantCulture)
                Dim Style As MsgBoxStyle
                Select Case Node.GetAttribute("Type").Trim
                    Case "Information" : Style = MsgBoxStyle.Information
                    Case "Warning" : Style = MsgBoxStyle.Exclamation
                    Case "Error" : Style = MsgBoxStyle.Critical
                    Case "Question" : Style = MsgBoxStyle.Question Or MsgBoxStyle.YesNo
                    Case Else
                        Throw New FormatException("Meldung " & ID.ToString & ": unbekannter Typ '" & Node.GetAttribute("Type") & "'.")
                End Select
                Messages.Add(ID, New MessengerMessage(ID, Node.InnerText, Node.GetAttribute("Title"), Style))
            Next
            _Messages = Messages
        End Sub

        ''' <summary>
        ''' The message with that ID; an ID the file lacks throws.
        ''' </summary>
        Public Function Message(ByVal ID As Integer) As MessengerMessage
            Dim Result As MessengerMessage = Nothing
            If Not _Messages.TryGetValue(ID, Result) Then
                Throw New KeyNotFoundException("Meldung " & ID.ToString & " ist in der Meldungsdatei nicht vorhanden.")
            End If
            Return Result
        End Function

    End Class

    Public Class MessengerMessage

        Private ReadOnly _ID As Integer
        Private ReadOnly _Text As String
        Private ReadOnly _Title As String
        Private ReadOnly _Style As MsgBoxStyle

        Friend Sub New(ByVal ID As Integer, ByVal Text As String, ByVal Title As String, ByVal Style As MsgBoxStyle)
            _ID = ID
            _Text = Text
            _Title = Title
            _Style = Style
        End Sub

        ''' <summary>
        ''' The text with {0}, {1} ... replaced by the parameters (missing ones stay as they are).
        ''' </summary>
        Public Function Text(ByVal ParamArray Params() As String) As String
            If Params Is Nothing Then Params = New String() {}
            Return Regex.Replace(_Text, "\{(\d+)\}",
                                 Function(M As Match) As String
                                     Dim i As Integer = Integer.Parse(M.Groups(1).Value)
                                     If i < Params.Length Then Return If(Params(i), "")
                                     Return M.Value
                                 End Function)
        End Function

        ''' <summary>
        ''' Shows the text with the entry's title and icon (a Question asks Yes/No) and returns the answer.
        ''' </summary>
        Public Function Show(ByVal ParamArray Params() As String) As MsgBoxResult
            Dim Formatted As String = Text(Params)
            If Messenger.AnswerForTests IsNot Nothing Then
                Return Messenger.AnswerForTests.Invoke(_ID, Formatted)
            End If
            Return ShowBox(Formatted, _Style, _Title)
        End Function

        ''' <summary>
        ''' A plain modal box in place of MsgBox (Mono's message box throws on some typed letters such as "i"):
        ''' the style's icon, the text and OK or Ja/Nein; returns the answer as MsgBox would.
        ''' </summary>
        Private Shared Function ShowBox(ByVal Text As String, ByVal Style As MsgBoxStyle, ByVal Title As String) As MsgBoxResult
            Dim Icon As Icon = SystemIcons.Information
            Select Case Style And (MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.Exclamation)
                Case MsgBoxStyle.Critical : Icon = SystemIcons.Error
                Case MsgBoxStyle.Question : Icon = SystemIcons.Question
                Case MsgBoxStyle.Exclamation : Icon = SystemIcons.Warning
            End Select
            Using Box As New Form With {.Text = Title, .FormBorderStyle = FormBorderStyle.FixedDialog, .ControlBox = False, .ShowInTaskbar = False,
                                        .StartPosition = FormStartPosition.CenterScreen, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
                Dim Table As New TableLayoutPanel With {.AutoSize = True, .ColumnCount = 2, .Padding = New Padding(10)}
                Table.Controls.Add(New PictureBox With {.Image = Icon.ToBitmap, .SizeMode = PictureBoxSizeMode.AutoSize}, 0, 0)
                Table.Controls.Add(New Label With {.Text = Text, .AutoSize = True, .MaximumSize = New Size(600, 0), .Margin = New Padding(10, 8, 3, 12)}, 1, 0)
                Dim Buttons As New FlowLayoutPanel With {.AutoSize = True, .Anchor = AnchorStyles.None}
                Table.Controls.Add(Buttons, 0, 1)
                Table.SetColumnSpan(Buttons, 2)
                If (Style And MsgBoxStyle.YesNo) = MsgBoxStyle.YesNo Then
                    Buttons.Controls.Add(New Button With {.Text = "Ja", .DialogResult = DialogResult.Yes})
                    Buttons.Controls.Add(New Button With {.Text = "Nein", .DialogResult = DialogResult.No})
                Else
                    Buttons.Controls.Add(New Button With {.Text = "OK", .DialogResult = DialogResult.OK})
                End If
                Box.AcceptButton = Buttons.Controls(0)
                Box.CancelButton = Buttons.Controls(Buttons.Controls.Count - 1)
                Box.Controls.Add(Table)
                Return Box.ShowDialog()
            End Using
        End Function

    End Class

End Namespace
