' Shows a mandate session as a flat tree of nodes, each tagged with a clsNodeTagInfo that pairs a
' section of the session with the form that edits it. Build closes the old forms and clears the
' nodes through RemoveForms, then adds one header node and five section nodes with new forms. It
' then restores the previously selected form, and its focused control, by name through GetNode.
' The session is held WithEvents, so a change of mandate number or name relabels the header node.
' Unload closes every form but leaves the nodes in place.
Imports ixnoviaUniversal



Friend Class clsMainTreeview
    Inherits TreeView

    ''' <summary>
    ''' Held WithEvents, so assigning it in Build connects Session_MandateSettingsChanged to the new
    ''' session's MandateSettingsChanged event.
    ''' </summary>
    Private WithEvents _Session As clsSession = Nothing

    Private _ObjectIDCounter As Integer = -1

    ''' <summary>
    ''' Header node kept in a field so the settings-change handler can relabel it without searching
    ''' the tree.
    ''' </summary>
    Private _RootInfoNode As TreeNode = Nothing

    Private _TransactionDataNode As TreeNode = Nothing

    ''' <summary>
    ''' Guard against re-entry: a call to Build while this is True does nothing.
    ''' </summary>
    Private _TreeIsBuilding As Boolean = False

    Friend Sub New()
        MyBase.HideSelection = False

        Me.Font = New Font("Segoe UI", 9)
        MyBase.BorderStyle = Windows.Forms.BorderStyle.None

    End Sub

    ''' <summary>
    ''' Rebuilds all nodes for Session. Passing Nothing only closes the current forms and leaves the
    ''' tree empty.
    ''' </summary>
    Friend Sub Build(ByVal Session As clsSession)
        Dim DoContinue As Boolean = True

        Dim SelectedFormAtStart As String = ""
        Dim SelectedControlAtStart As String = ""

        If _TreeIsBuilding Then DoContinue = False

        If DoContinue Then
            'Tree is build by this Sub! instance
            _TreeIsBuilding = True

            'Set Session
            _Session = Session

            'Save form of selected node
            If SelectedNode IsNot Nothing AndAlso TypeOf (SelectedNode.Tag) Is clsNodeTagInfo Then
                ' Only names are saved, because RemoveForms disposes these forms and the later
                ' lookup matches the new forms by Form.Name.
                Dim TagInfo As clsNodeTagInfo = CType(SelectedNode.Tag, clsNodeTagInfo)
                If TagInfo.Form IsNot Nothing Then
                    SelectedFormAtStart = TagInfo.Form.Name
                    If TagInfo.Form.ActiveControl IsNot Nothing Then SelectedControlAtStart = TagInfo.Form.ActiveControl.Name
                End If
            End If

            ' Runs before anything new is added, so repeated builds do not stack nodes or leave
            ' old forms open.
            RemoveForms(Nothing)

            ' With no session the guard is released here, because the block that normally resets
            ' it is skipped.
            If _Session Is Nothing Then
                DoContinue = False
                _TreeIsBuilding = False

            End If
        End If

        If DoContinue Then


            'Build hierarchy of nodes depending on number of nodes
            _RootInfoNode = New TreeNode(_Session.MandateSettings.MandateSettingsRow.MandateName & " (" & _Session.MandateSettings.MandateSettingsRow.MandateNo.ToString & ")")
            ' The header tag has neither a logic object nor a form, so GetNode never matches it
            ' and RemoveForms has nothing to close for it.
            _RootInfoNode.Tag = New clsNodeTagInfo("Info", clsNodeTagInfo.NodeTypes.Header, Nothing, Nothing)
            MyBase.Nodes.Add(_RootInfoNode)

            ' Each section node is added at top level beside the header, not under it. Each one
            ' gets a newly created form bound to its session object, and that form lives until
            ' RemoveForms or Unload disposes it.
            Dim WageBookingNode As New TreeNode("Lohnbuchungen")
            WageBookingNode.Text = "Lohnbuchungen"
            WageBookingNode.Tag = New clsNodeTagInfo("Lohnbuchungen", clsNodeTagInfo.NodeTypes.WageBookings, _Session.WageBookings, New frmWageBookings(_Session.WageBookings))
            WageBookingNode.EnsureVisible()
            MyBase.Nodes.Add(WageBookingNode)

            Dim ProtocolNode As New TreeNode("Protokoll")
            ProtocolNode.Text = "Protokoll"
            ProtocolNode.Tag = New clsNodeTagInfo("Protokoll", clsNodeTagInfo.NodeTypes.Protocol, _Session.Log, New frmLog(_Session.Log))
            ProtocolNode.EnsureVisible()
            MyBase.Nodes.Add(ProtocolNode)


            Dim MandateSettingsNode As New TreeNode("Einstellungen")
            MandateSettingsNode.Text = "Einstellungen"
            MandateSettingsNode.Tag = New clsNodeTagInfo("Einstellungen", clsNodeTagInfo.NodeTypes.MandateSettings, _Session.MandateSettings, New frmMandateSettings(_Session.MandateSettings))
            MandateSettingsNode.EnsureVisible()
            MyBase.Nodes.Add(MandateSettingsNode)

            Dim PersonalNoMappingNode As New TreeNode()
            PersonalNoMappingNode.Text = "Pers.Nrn.Überltg."
            PersonalNoMappingNode.Tag = New clsNodeTagInfo("Pers.Nrn.Überltg.", clsNodeTagInfo.NodeTypes.PersonalMappings, _Session.PersonalNoMappings, New frmPersonalNoMappings(_Session.PersonalNoMappings))
            PersonalNoMappingNode.EnsureVisible()
            MyBase.Nodes.Add(PersonalNoMappingNode)

            Dim CostCenterMappingNode As New TreeNode()
            CostCenterMappingNode.Text = "Kostenst. Überltg."
            CostCenterMappingNode.Tag = New clsNodeTagInfo("Kostenst. Überltg.", clsNodeTagInfo.NodeTypes.CostCenterMappings, _Session.CostCenterMappings, New frmCostCenterMappings(_Session.CostCenterMappings))
            CostCenterMappingNode.EnsureVisible()
            MyBase.Nodes.Add(CostCenterMappingNode)


            MyBase.ExpandAll()

            ' For example, if the settings form was selected with one of its text boxes focused,
            ' the new settings node is selected and the text box with the same name gets the
            ' focus.
            If SelectedFormAtStart <> "" Then
                Dim NodeX As TreeNode = GetNode(SelectedFormAtStart)
                If NodeX IsNot Nothing Then
                    MyBase.SelectedNode = NodeX
                    Dim TagInfo As clsNodeTagInfo = CType(SelectedNode.Tag, clsNodeTagInfo)
                    If Not SelectedControlAtStart = "" Then
                        ' The saved control is searched in all containers of the form.
                        Dim Found() As Control = TagInfo.Form.Controls.Find(SelectedControlAtStart, True)
                        If Found.Length > 0 Then
                            Found(0).Focus()
                            Found(0).Select()
                        End If
                    End If
                End If
            End If

            _TreeIsBuilding = False
        End If

    End Sub

    ''' <summary>
    ''' Recursively closes and disposes each node's form, sets it to Nothing, then clears the
    ''' collection. Nothing means the tree's top-level nodes. Clear runs after the loop because the
    ''' collection must not change while For Each walks it. Tags are cast directly, so any tag that
    ''' is not Nothing must be a clsNodeTagInfo.
    ''' </summary>
    Private Sub RemoveForms(ByVal Nodes As TreeNodeCollection)

        If Nodes Is Nothing Then Nodes = MyBase.Nodes

        If Nodes IsNot Nothing Then

            For Each NodeX As TreeNode In Nodes
                If NodeX IsNot Nothing AndAlso Not NodeX.Tag Is Nothing Then
                    Dim TagInfo As clsNodeTagInfo = CType(NodeX.Tag, clsNodeTagInfo)
                    If TagInfo.Form IsNot Nothing Then
                        TagInfo.Form.Close()
                        TagInfo.Form.Dispose()
                        TagInfo.Form = Nothing
                    End If

                    If NodeX.Nodes IsNot Nothing Then RemoveForms(NodeX.Nodes)
                End If
            Next
            Nodes.Clear()
        End If

    End Sub

    ''' <summary>
    ''' Closes and disposes every node's form but keeps the nodes. Their tags' Form becomes Nothing,
    ''' so GetNode finds nothing until the next Build.
    ''' </summary>
    Friend Sub Unload()
        Unload(Nodes)
    End Sub

    Private Sub Unload(ByVal StartNodes As TreeNodeCollection)
        If StartNodes IsNot Nothing AndAlso StartNodes.Count > 0 Then
            For Each NodeX As TreeNode In StartNodes
                Dim TagInfo As clsNodeTagInfo = CType(NodeX.Tag, clsNodeTagInfo)
                If TagInfo.Form IsNot Nothing Then
                    TagInfo.Form.Close()
                    TagInfo.Form.Dispose()
                    TagInfo.Form = Nothing
                End If

                If Not NodeX.Nodes Is Nothing AndAlso NodeX.Nodes.Count > 0 Then Unload(NodeX.Nodes)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Returns the node whose form's Name equals FormName, or Nothing when the tree is empty or
    ''' nothing matches.
    ''' </summary>
    Friend Function GetNode(ByVal FormName As String) As TreeNode
        Dim NodeReturn As TreeNode = Nothing

        If Nodes IsNot Nothing AndAlso Nodes.Count > 0 Then NodeReturn = InnerGetNode(Nodes, FormName)

        Return NodeReturn
    End Function

    ''' <summary>
    ''' Walks the nodes in order, and a match at this level ends the loop. For a node that does not
    ''' match, its children are searched. Nodes whose tag has no form, such as the header, never
    ''' match.
    ''' </summary>
    Private Function InnerGetNode(ByVal Nodes As TreeNodeCollection, ByVal FormName As String) As TreeNode
        Dim NodeReturn As TreeNode = Nothing

        For Each NodeX As TreeNode In Nodes
            If TypeOf (NodeX.Tag) Is clsNodeTagInfo Then
                Dim TagInfo As clsNodeTagInfo = CType(NodeX.Tag, clsNodeTagInfo)
                If Not TagInfo.Form Is Nothing AndAlso TagInfo.Form.Name = FormName Then
                    NodeReturn = NodeX
                    Exit For
                End If
            End If
            If Not NodeX.Nodes Is Nothing Then NodeReturn = InnerGetNode(NodeX.Nodes, FormName)
        Next

        Return NodeReturn
    End Function

    ''' <summary>
    ''' Relabels the header from the event arguments. Mandate 12 named Alpha shows "Alpha (12) ",
    ''' with a trailing space that the text built in Build does not have.
    ''' </summary>
    Private Sub Session_MandateSettingsChanged(ByVal NewMandateNo As Integer, ByVal NewMandateName As String) Handles _Session.MandateSettingsChanged
        _RootInfoNode.Text = NewMandateName & " (" & NewMandateNo.ToString & ") "
    End Sub


    ''' <summary>
    ''' Object stored in each node's Tag: a caption, a node type, the session object the node stands
    ''' for, and the form that edits it. Form is set to Nothing once that form is disposed.
    ''' </summary>
    Friend Class clsNodeTagInfo
        Public Sub New(ByVal Description As String, ByVal NodeType As NodeTypes, ByVal LogicObjekt As Object, ByVal Form As Form)
            Me.Description = Description
            Me.NodeType = NodeType
            Me.Form = Form
            Me.LogicObject = LogicObjekt
        End Sub

        Friend Property Description As String

        Friend Enum NodeTypes
            Header = 1
            WageBookings = 10
            Protocol = 20
            MandateSettings = 50
            PersonalMappings = 60
            CostCenterMappings = 70
        End Enum

        Friend Property NodeType As NodeTypes

        Friend Property Form As Form

        Public Property LogicObject As Object
    End Class
End Class
