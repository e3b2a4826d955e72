' A user control for editing one comparison: a title label, an action link that opens a menu of
' compare actions, and one or two value links that turn into an editor when clicked. In list mode
' the editors are combo boxes filled from Values; each combo shows display names and keeps the
' matching edit values in its Tag as one string joined by ChrW(1). Otherwise they are text boxes.
' Value and Value2 branch on ListMode, so set ListMode first, and set Values before Value in list
' mode so the lookup can find items.
Imports ComponentFactory.Krypton.Toolkit
Imports IPlugin

Public Class ConditionControl

#Region " Handles "
    ''' <summary>
    ''' Stored in the title label's Tag, so it travels with the label and is not shown; Title and
    ''' Image are what the label displays.
    ''' </summary>
    Public Property [Property]() As String
        Get
            Return CType(lblTitle.Tag, String)
        End Get
        Set(ByVal value As String)
            lblTitle.Tag = value
        End Set
    End Property

    Public Property Image() As Image
        Get
            Return lblTitle.Values.Image
        End Get
        Set(ByVal value As Image)
            lblTitle.Values.Image = value
        End Set
    End Property
    Public Property Title() As String
        Get
            Return lblTitle.Text
        End Get
        Set(ByVal value As String)
            lblTitle.Text = value
        End Set
    End Property
    ''' <summary>
    ''' In list mode the getter returns the edit value behind the selected item, not its shown text,
    ''' and returns String.Empty when nothing is selected (-1). The setter finds the index with
    ''' GetIndex; an unknown value gives -1. Setting Nothing only clears the selection and leaves
    ''' the link's text unchanged. When the index changes, the combo raises SelectedIndexChanged,
    ''' which also writes the link's Tag and text and hides the combo.
    ''' </summary>
    Public Property Value() As String
        Get
            If ListMode Then
                Return GetEditValue(cboValue.SelectedIndex)
            Else
                Return txtValue.Text
            End If
        End Get
        Set(ByVal value As String)
            If ListMode Then
                If value Is Nothing Then
                    cboValue.SelectedIndex = -1
                Else
                    cboValue.SelectedIndex = GetIndex(value)
                    lnkValue.Text = cboValue.Text
                End If
            Else
                txtValue.Text = value
                lnkValue.Text = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same as Value, but for the second operand, using cboValue2, txtValue2, lnkValue2,
    ''' GetEditValue2 and GetIndex2.
    ''' </summary>
    Public Property Value2() As String
        Get
            If ListMode Then
                Return GetEditValue2(cboValue2.SelectedIndex)
            Else
                Return txtValue2.Text
            End If
        End Get
        Set(ByVal value As String)
            If ListMode Then
                If value Is Nothing Then
                    cboValue2.SelectedIndex = -1
                Else
                    cboValue2.SelectedIndex = GetIndex2(value)
                    lnkValue2.Text = cboValue2.Text
                End If
            Else
                txtValue2.Text = value
                lnkValue2.Text = value
            End If
        End Set
    End Property

    Public Property Actions() As List(Of ICondition.CompareAction)
        Get
            ' Unless set, this is built on first read and holds all ten actions.
            If pty_Actions Is Nothing Then
                pty_Actions = New List(Of ICondition.CompareAction)
                pty_Actions.Add(ICondition.CompareAction.Equal)
                pty_Actions.Add(ICondition.CompareAction.LessOrEqual)
                pty_Actions.Add(ICondition.CompareAction.LessThan)
                pty_Actions.Add(ICondition.CompareAction.Like)
                pty_Actions.Add(ICondition.CompareAction.MoreOrEqual)
                pty_Actions.Add(ICondition.CompareAction.MoreThan)
                pty_Actions.Add(ICondition.CompareAction.NotEqual)
                pty_Actions.Add(ICondition.CompareAction.NotLike)
                pty_Actions.Add(ICondition.CompareAction.Between)
                pty_Actions.Add(ICondition.CompareAction.NotBetween)
            End If
            Return pty_Actions
        End Get
        Set(ByVal value As List(Of ICondition.CompareAction))
            ' Only this setter builds menu items. The default list that the getter creates fills
            ' pty_Actions but not the menu. Each item keeps its action in Tag, which
            ' ActionsMenu_Click reads back. The list passed in must not be Nothing, because the
            ' loop walks it.
            pty_Actions = value
            cmnuActions.Items.Clear()
            Dim Add As KryptonContextMenuItem
            Dim ActionItems As New KryptonContextMenuItems
            Dim New_Text As String
            For Each Action As ICondition.CompareAction In value
                ' Reset for each action, so a value with no matching case gets an empty caption
                ' instead of the previous one.
                New_Text = String.Empty
                Select Case Action
                    Case ICondition.CompareAction.Between
                        New_Text = MyLanguage.Entry("CC_CompareActions_Between").DisplayName
                    Case ICondition.CompareAction.Equal
                        New_Text = MyLanguage.Entry("CC_CompareActions_Equal").DisplayName
                    Case ICondition.CompareAction.LessOrEqual
                        New_Text = MyLanguage.Entry("CC_CompareActions_LessOrEqual").DisplayName
                    Case ICondition.CompareAction.LessThan
                        New_Text = MyLanguage.Entry("CC_CompareActions_LessThan").DisplayName
                    Case ICondition.CompareAction.Like
                        New_Text = MyLanguage.Entry("CC_CompareActions_Like").DisplayName
                    Case ICondition.CompareAction.MoreOrEqual
                        New_Text = MyLanguage.Entry("CC_CompareActions_GreaterOrEqual").DisplayName
                    Case ICondition.CompareAction.MoreThan
                        New_Text = MyLanguage.Entry("CC_CompareActions_GreaterThan").DisplayName
                    Case ICondition.CompareAction.NotBetween
                        New_Text = MyLanguage.Entry("CC_CompareActions_NotBetween").DisplayName
                    Case ICondition.CompareAction.NotEqual
                        New_Text = MyLanguage.Entry("CC_CompareActions_NotEqual").DisplayName
                    Case ICondition.CompareAction.NotLike
                        New_Text = MyLanguage.Entry("CC_CompareActions_NotLike").DisplayName
                End Select
                Add = New KryptonContextMenuItem(New_Text, AddressOf ActionsMenu_Click)
                Add.Tag = Action
                ActionItems.Items.Add(Add)
            Next
            ' All items go into one KryptonContextMenuItems group, which is added to the menu as a
            ' single entry.
            cmnuActions.Items.Add(ActionItems)
        End Set
    End Property
    ''' <summary>
    ''' Only picks which editor the links open and which one Value and Value2 read. Switching it
    ''' does not copy values between the combos and the text boxes.
    ''' </summary>
    Public Property ListMode() As Boolean
        Get
            Return pty_ListMode
        End Get
        Set(ByVal value As Boolean)
            pty_ListMode = value
        End Set
    End Property

    Public Property Action() As ICondition.CompareAction
        Get
            ' An unset Tag defaults to Equal and is stored, so the first read also fixes the
            ' action.
            If lnkAction.Tag Is Nothing Then lnkAction.Tag = ICondition.CompareAction.Equal
            Return CType(lnkAction.Tag, ICondition.CompareAction)
        End Get
        Set(ByVal value As ICondition.CompareAction)
            ' This setter can run before the Load handler has loaded a language, so it loads one
            ' itself when none is active.
            If MyLanguage.ActiveLanguageName = String.Empty Then InitializeLanguage()
            Dim New_Text As String = String.Empty
            Select Case value
                Case ICondition.CompareAction.Between
                    New_Text = MyLanguage.Entry("CC_CompareActions_Between").DisplayName
                Case ICondition.CompareAction.Equal
                    New_Text = MyLanguage.Entry("CC_CompareActions_Equal").DisplayName
                Case ICondition.CompareAction.LessOrEqual
                    New_Text = MyLanguage.Entry("CC_CompareActions_LessOrEqual").DisplayName
                Case ICondition.CompareAction.LessThan
                    New_Text = MyLanguage.Entry("CC_CompareActions_LessThan").DisplayName
                Case ICondition.CompareAction.Like
                    New_Text = MyLanguage.Entry("CC_CompareActions_Like").DisplayName
                Case ICondition.CompareAction.MoreOrEqual
                    New_Text = MyLanguage.Entry("CC_CompareActions_GreaterOrEqual").DisplayName
                Case ICondition.CompareAction.MoreThan
                    New_Text = MyLanguage.Entry("CC_CompareActions_GreaterThan").DisplayName
                Case ICondition.CompareAction.NotBetween
                    New_Text = MyLanguage.Entry("CC_CompareActions_NotBetween").DisplayName
                Case ICondition.CompareAction.NotEqual
                    New_Text = MyLanguage.Entry("CC_CompareActions_NotEqual").DisplayName
                Case ICondition.CompareAction.NotLike
                    New_Text = MyLanguage.Entry("CC_CompareActions_NotLike").DisplayName
            End Select
            lnkAction.Text = New_Text
            lnkAction.Tag = value
            ' Only Between and NotBetween take two operands, so only they show the "and" label and
            ' the second value link. BringToFront keeps the link above its editor, which
            ' lnkValue2_LinkClicked places at the same Left.
            If value = ICondition.CompareAction.Between Or value = ICondition.CompareAction.NotBetween Then
                lblAnd.Visible = True
                lnkValue2.Visible = True
                lnkValue2.BringToFront()
            Else
                lblAnd.Visible = False
                lnkValue2.Visible = False
            End If

        End Set
    End Property
    Public Property Values() As List(Of ConditionValue)
        Get
            Return pty_Values
        End Get
        Set(ByVal value As List(Of ConditionValue))
            ' Both combos are rebuilt in step with their Tags, in list order. For two items with
            ' edit values "a" and "b", the Tag becomes "a" & ChrW(1) & "b" & ChrW(1). cboValue
            ' takes every item. cboValue2 skips items whose DisplayName2 is empty or Nothing (VB
            ' compares Nothing as equal to String.Empty). Because of that skipping, an index in
            ' one combo need not point to the same ConditionValue in the other.
            pty_Values = value
            cboValue.Items.Clear()
            cboValue.Tag = Nothing
            cboValue2.Items.Clear()
            cboValue2.Tag = Nothing
            For Each CValue As ConditionValue In value
                cboValue.Items.Add(CValue.DisplayName)
                ' Tag starts as Nothing, and VB's & treats Nothing as an empty string, so the
                ' first append needs no special case.
                cboValue.Tag &= CValue.EditValue & ChrW(1)
            Next

            cboValue2.Items.Clear()
            cboValue2.Tag = Nothing
            For Each CValue2 As ConditionValue In value
                If CValue2.DisplayName2 <> String.Empty Then
                    cboValue2.Items.Add(CValue2.DisplayName2)
                    cboValue2.Tag &= CValue2.EditValue2 & ChrW(1)
                End If
            Next
        End Set
    End Property


    Private pty_Actions As List(Of ICondition.CompareAction)
    Private pty_ListMode As Boolean = False
    Private pty_Values As New List(Of ConditionValue)


    ''' <summary>
    ''' One choice offered in list mode. The first pair feeds cboValue and the second pair feeds
    ''' cboValue2. The two-argument constructor leaves the second pair Nothing, so that item appears
    ''' only in the first combo.
    ''' </summary>
    <Serializable()> Public Class ConditionValue
        Public Property DisplayName() As String
            Get
                Return pty_DisplayName
            End Get
            Set(ByVal value As String)
                pty_DisplayName = value
            End Set
        End Property
        Public Property DisplayName2() As String
            Get
                Return pty_DisplayName2
            End Get
            Set(ByVal value As String)
                pty_DisplayName2 = value
            End Set
        End Property
        Public Property EditValue() As String
            Get
                Return pty_EditValue
            End Get
            Set(ByVal value As String)
                pty_EditValue = value
            End Set
        End Property
        Public Property EditValue2() As String
            Get
                Return pty_EditValue2
            End Get
            Set(ByVal value As String)
                pty_EditValue2 = value
            End Set
        End Property

        Sub New(ByVal new_DisplayName As String, ByVal new_EditValue As String)
            pty_DisplayName = new_DisplayName
            pty_EditValue = new_EditValue
        End Sub
        Sub New(ByVal new_DisplayName As String, ByVal new_EditValue As String, ByVal new_DisplayName2 As String, ByVal new_EditValue2 As String)
            pty_DisplayName = new_DisplayName
            pty_DisplayName2 = new_DisplayName2
            pty_EditValue = new_EditValue
            pty_EditValue2 = new_EditValue2
        End Sub

        Private pty_DisplayName As String
        Private pty_DisplayName2 As String
        Private pty_EditValue As String
        Private pty_EditValue2 As String
    End Class
#End Region

    ''' <summary>
    ''' Works because the Tag entries were appended in the same order as the combo items. With Tag
    ''' "a" &amp; ChrW(1) &amp; "b" &amp; ChrW(1), Split gives {"a", "b", ""}, and index 1 returns
    ''' "b".
    ''' </summary>
    Private Function GetEditValue(ByVal index As Integer) As String
        If index < 0 Then Return String.Empty

        Dim EditValues() As String = Split(CType(cboValue.Tag, String), ChrW(1))
        Return EditValues(index)
    End Function
    ''' <summary>
    ''' Linear search through the split Tag; returns -1 when nothing matches. With the Tag from the
    ''' example above, looking up "" reaches count 2, which is not less than Items.Count 2, so it
    ''' returns -1.
    ''' </summary>
    Private Function GetIndex(ByVal editValue As String) As Integer
        Dim EditValues() As String = Split(CType(cboValue.Tag, String), ChrW(1))

        Dim count As Integer = 0
        For Each value As String In EditValues
            ' The first match wins when edit values repeat. The empty entry after the last
            ' separator is no item.
            If value = editValue And count < cboValue.Items.Count Then Return count
            count += 1
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Reads the second combo's Tag, whose entries match only the items that had a DisplayName2.
    ''' </summary>
    Private Function GetEditValue2(ByVal index As Integer) As String
        If index < 0 Then Return String.Empty

        Dim EditValues() As String = Split(CType(cboValue2.Tag, String), ChrW(1))
        Return EditValues(index)
    End Function
    ''' <summary>
    ''' Searches the second combo's Tag, the same way GetIndex searches the first.
    ''' </summary>
    Private Function GetIndex2(ByVal editValue As String) As Integer
        Dim EditValues() As String = Split(CType(cboValue2.Tag, String), ChrW(1))

        Dim count As Integer = 0
        For Each value As String In EditValues
            ' The first match wins when edit values repeat. The empty entry after the last
            ' separator is no item.
            If value = editValue And count < cboValue2.Items.Count Then Return count
            count += 1
        Next
        Return -1
    End Function


    Private Sub ActionsMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Going through the Action setter makes the "and" label and the second value link follow
        ' the chosen action. The next two lines then write the same caption and tag straight from
        ' the clicked item.
        Action = CType(sender.Tag, ICondition.CompareAction)
        lnkAction.Text = sender.Text
        lnkAction.Tag = sender.Tag
    End Sub
    ''' <summary>
    ''' Places the editor over the link, at the link's Left and with its width. In list mode the
    ''' drop-down opens at once, so one click is enough to choose.
    ''' </summary>
    Private Sub lnkValue_LinkClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnkValue.LinkClicked
        If ListMode Then
            cboValue.Left = lnkValue.Left
            cboValue.Width = lnkValue.Width
            cboValue.Visible = True
            cboValue.Focus()
            cboValue.DroppedDown = True
        Else
            txtValue.Left = lnkValue.Left
            txtValue.Width = lnkValue.Width
            txtValue.Visible = True
            txtValue.Focus()
        End If
    End Sub
    Private Sub lnkValue2_LinkClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnkValue2.LinkClicked
        If ListMode Then
            cboValue2.Left = lnkValue2.Left
            cboValue2.Width = lnkValue2.Width
            cboValue2.Visible = True
            cboValue2.Focus()
            cboValue2.DroppedDown = True
        Else
            txtValue2.Left = lnkValue2.Left
            txtValue2.Width = lnkValue2.Width
            txtValue2.Visible = True
            txtValue2.Focus()
        End If
        ' Hides the link so the editor shows in its place. A combo selection, or Enter or Escape
        ' in the text box, brings it back.
        lnkValue2.Visible = False
    End Sub

    ''' <summary>
    ''' Also runs when the Value setter changes SelectedIndex, so both a user pick and a
    ''' programmatic set end back in link view.
    ''' </summary>
    Private Sub cboValue_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboValue.SelectedIndexChanged
        lnkValue.Tag = GetEditValue(cboValue.SelectedIndex)
        lnkValue.Text = cboValue.Text
        cboValue.Visible = False
        lnkValue.Visible = True
    End Sub
    Private Sub txtValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown
        ' Escape clears the typed text, so Value now reads empty in text mode, but the link keeps
        ' the text it showed before. Enter copies the editor's text onto the link.
        If e.KeyCode = Keys.Escape Then
            txtValue.Text = String.Empty
            txtValue.Visible = False
            cboValue.Visible = False
            lnkValue.Visible = True
        ElseIf e.KeyCode = Keys.Enter Then
            If ListMode Then
                lnkValue.Text = cboValue.Text
            Else
                lnkValue.Text = txtValue.Text
            End If
            cboValue.Visible = False
            txtValue.Visible = False
            lnkValue.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same as the first combo's handler, but for the second operand.
    ''' </summary>
    Private Sub cboValue2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboValue2.SelectedIndexChanged
        lnkValue2.Tag = GetEditValue2(cboValue2.SelectedIndex)
        lnkValue2.Text = cboValue2.Text
        cboValue2.Visible = False
        lnkValue2.Visible = True
    End Sub
    Private Sub txtValue2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue2.KeyDown
        ' Same Escape and Enter handling as txtValue_KeyDown, applied to the second operand.
        If e.KeyCode = Keys.Escape Then
            txtValue2.Text = String.Empty
            txtValue2.Visible = False
            cboValue2.Visible = False
            lnkValue2.Visible = True
        ElseIf e.KeyCode = Keys.Enter Then
            If ListMode Then
                lnkValue2.Text = cboValue2.Text
            Else
                lnkValue2.Text = txtValue2.Text
            End If
            cboValue2.Visible = False
            txtValue2.Visible = False
            lnkValue2.Visible = True
        End If
    End Sub

    Private Sub lnkAction_LinkClicked(ByVal sender As Object, ByVal e As EventArgs) Handles lnkAction.LinkClicked
        ' Opens the action menu beside the link, aligned to its right and below it.
        cmnuActions.Show(lnkAction, KryptonContextMenuPositionH.Right, KryptonContextMenuPositionV.Below)

    End Sub
    Private Sub ConditionControl_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Skipped in the designer, where the language entries are not loaded. At run time this
        ' loads the language and then fills in the "and" caption.
        If Me.DesignMode Then Exit Sub
        InitializeLanguage()
        lblAnd.Text = MyLanguage.Entry("CC_And").DisplayName
    End Sub
End Class
