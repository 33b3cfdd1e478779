' Extends the list view into a schedule list whose items are ListBoxItem objects. Its own item
' collection colors rows in alternating bands, stamps each added item with the owning
' SchedulerPage's day, and reports count changes as events. A nested validator compares begin
' times pairwise and shows the first clash on the attached WarningPanel. Items read the parent
' page through this list, so Parent must be set before items are added. The warning panel must be
' set before validation runs. Other events report a mouse release with nothing selected and the
' end of an item's duration calculation.
Imports System.ComponentModel

Public Class ListBox
    Inherits System.Windows.Forms.ListView

    Public Event EndCalculateDuration(ByVal sender As ListBox, ByVal e As EndCalculateDurationEventArgs)
    Public Event ItemCountChanged(ByVal sender As ListBox, ByVal e As EventArgs)
    Public Event NullItemSelected(ByVal sender As ListBox, ByVal e As EventArgs)

    Private m_ListBoxItemCollection As ListBoxItemCollection
    Private m_description As String
    Private m_warningPanel As WarningPanel
    Private m_validator As ListBoxValidator
    Private m_parent As SchedulerPage

    Public Sub New()
        MyBase.New()
        ' The validator and the collection both keep this view as owner. The collection is created
        ' before the reflection step below, which installs it.
        m_validator = New ListBoxValidator(Me)
        m_ListBoxItemCollection = New ListBoxItemCollection(Me)
        ' Mono's ListViewItemCollection(owner) keeps a list of its own; the view is made to show
        ' this one, and to hear of its changes, as it does under .NET.
        Dim itemsField As Reflection.FieldInfo = GetType(ListView).GetField("items", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' When the private field is absent, nothing is swapped and Items still returns the
        ' collection built above.
        If itemsField IsNot Nothing Then
            Dim changedField As Reflection.FieldInfo = GetType(ListViewItemCollection).GetField("Changed", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            ' Order matters here: Changed is read from the old collection while it is still in the
            ' field, and only then is the field overwritten.
            changedField.SetValue(m_ListBoxItemCollection, changedField.GetValue(itemsField.GetValue(Me)))
            itemsField.SetValue(Me, m_ListBoxItemCollection)
        End If
    End Sub

    <CategoryAttribute("Behavior"), _
    DescriptionAttribute("Описание расписания для отображения на информационной панели."), _
    RefreshPropertiesAttribute(RefreshProperties.All)> _
    Public Property Description() As String
        Get
            Return m_description
        End Get
        Set(ByVal Value As String)
            m_description = Value
        End Set
    End Property

    <CategoryAttribute("Behavior"), _
    DescriptionAttribute("Пункты в списке"), _
    RefreshPropertiesAttribute(RefreshProperties.All)> _
    Public ReadOnly Property Items() As ListBoxItemCollection
        Get
            Return m_ListBoxItemCollection
        End Get
    End Property

    Public ReadOnly Property WarningPanel() As WarningPanel
        Get
            Return m_warningPanel
        End Get
    End Property

    ''' <summary>
    ''' ValidateBeginTime writes to this panel directly, so it must be attached before any
    ''' validation.
    ''' </summary>
    Friend Sub SetWarningPanel(ByVal panel As WarningPanel)
        m_warningPanel = panel
    End Sub

    Public ReadOnly Property Validator() As ListBoxValidator
        Get
            Return m_validator
        End Get
    End Property

    Public Property Parent() As SchedulerPage
        Get
            Return m_parent
        End Get
        Set(ByVal Value As SchedulerPage)
            m_parent = Value
        End Set
    End Property

    '''<summary>
    ''' Событие окончания подсчета продолжительности объекта.
    '''</summary>
    Friend Sub OnEndCalculateDuration(ByVal sender As ListBoxItem)
        RaiseEvent EndCalculateDuration(Me, New EndCalculateDurationEventArgs(sender))
    End Sub

    Friend Sub OnJingleIndexChanged()
        ' Any exception from the parent page is discarded, including one caused by Parent not
        ' being set, so a jingle change on an item never fails here.
        Try
            Me.Parent.OnJingleIndexChanged()
        Catch
        End Try
    End Sub

    Friend Sub OnValidatingBeginTime(ByVal e As ValidatingBeginTimeEventArgs)
    End Sub

    Friend Sub OnItemCountChanged()
        RaiseEvent ItemCountChanged(Me, New EventArgs)
    End Sub

    Private Sub ListBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        ' A release that leaves no item selected, such as a click on empty space, raises
        ' NullItemSelected. Sender is this list and is read late-bound.
        If sender.SelectedItems.Count = 0 Then
            RaiseEvent NullItemSelected(Me, New EventArgs)
        End If
    End Sub

#Region "Служебные классы"
    Public Class SelectedListBoxItemCollection
        Inherits System.Windows.Forms.ListView.SelectedListViewItemCollection

        Public Sub New(ByVal owner As ListBox)
            MyBase.New(owner)
        End Sub

        Default Public Shadows ReadOnly Property Item(ByVal index As Integer) As ListBoxItem
            Get
                ' The cast fails for any selected item that is not a ListBoxItem.
                Return CType(MyBase.Item(index), ListBoxItem)
            End Get
        End Property
    End Class

    Public Class ListBoxItemCollection
        Inherits System.Windows.Forms.ListView.ListViewItemCollection

        Private m_owner As ListBox
        Public Sub New(ByVal owner As ListBox)
            MyBase.New(owner)
            m_owner = owner
        End Sub

        Public Overloads Overridable Function Add(ByVal value As ListBoxItem) As ListBoxItem
            ' Add appends, so only the new item's band needs setting. Even indexes take the list's
            ' back color and odd ones a light blue.
            Add = CType(MyBase.Add(value), ListBoxItem)
            ' Parent must be set before any Add, because its Day is stamped on the item.
            Add.Day = m_owner.Parent.Day

            If Add.Index Mod 2 = 0 Then
                Add.BackColor = m_owner.BackColor
            Else
                Add.BackColor = Color.FromArgb(224, 234, 243)
            End If

            ' Items in use override the band with green text on steel blue, the same colors the
            ' InUse setter applies.
            If Add.InUse Then
                Add.ForeColor = Color.DarkGreen
                Add.BackColor = Color.LightSteelBlue
            End If

            m_owner.OnItemCountChanged()
        End Function

        Public Overloads Overridable Function Insert(ByVal index As Integer, ByVal value As ListBoxItem) As ListBoxItem
            ' Applies the same coloring as Add, to the inserted item only.
            Insert = CType(MyBase.Insert(index, value), ListBoxItem)
            Insert.Day = m_owner.Parent.Day

            If Insert.Index Mod 2 = 0 Then
                Insert.BackColor = m_owner.BackColor
            Else
                Insert.BackColor = Color.FromArgb(224, 234, 243)
            End If

            If Insert.InUse Then
                Insert.ForeColor = Color.DarkGreen
                Insert.BackColor = Color.LightSteelBlue
            End If

            m_owner.OnItemCountChanged()
        End Function

        Public Overloads Overridable Sub Remove(ByVal item As ListBoxItem)
            MyBase.Remove(item)

            Dim li As ListBoxItem
            ' Removing shifts every later index down by one and flips its parity, so all rows are
            ' recolored. Removing index 1 of four moves the old index 2 to 1, which turns it light
            ' blue.
            For Each li In Me
                If (li.Index Mod 2 = 0) Then
                    li.BackColor = Me.m_owner.BackColor
                Else
                    li.BackColor = Color.FromArgb(224, 234, 243)
                End If

                If li.InUse Then
                    li.ForeColor = Color.DarkGreen
                    li.BackColor = Color.LightSteelBlue
                End If
            Next

            ' Count listeners are told only after the bands are correct again.
            m_owner.OnItemCountChanged()
        End Sub

        Public Overloads Overridable Sub RemoveAt(ByVal index As Integer)
            MyBase.RemoveAt(index)
            Dim li As ListBoxItem
            For Each li In Me
                If (li.Index Mod 2 = 0) Then
                    li.BackColor = Me.m_owner.BackColor
                Else
                    li.BackColor = Color.FromArgb(224, 234, 243)
                End If

                If li.InUse Then
                    li.ForeColor = Color.DarkGreen
                    li.BackColor = Color.LightSteelBlue
                End If
            Next

            m_owner.OnItemCountChanged()
        End Sub

    End Class

    ''' <summary>
    ''' Checks that no two items share a begin time and flags one offender at a time. The flagged
    ''' item and its earlier text color are kept between calls so the next run can restore them.
    ''' </summary>
    Public Class ListBoxValidator
        Private m_parent As ListBox
        Private a_warningText As Array

        Dim valItem As ListBoxItem
        Dim valForeColor As Color

        Public Sub New(ByVal owner As ListBox)
            m_parent = owner
        End Sub

        Public ReadOnly Property Parent() As ListBox
            Get
                Return m_parent
            End Get
        End Property

        Public Sub ValidateBeginTime()
            ' Restores the item flagged by the previous run before searching again, so at most one
            ' item shows the warning color.
            If Not (valItem Is Nothing) Then
                valItem.ForeColor = valForeColor
            End If

            Dim currentItem, nextItem As ListBoxItem

            Dim currentIteration As Integer
            Dim i, j As Integer

            Dim iterationCount As Integer = m_parent.Items.Count
            ' Progress total passed with each ValidatingBeginTimeEventArgs. For 4 items it is 4 +
            ' 4 * 3 / 2 = 10.
            Dim totalIterationCount As Integer = iterationCount + iterationCount * (iterationCount - 1) / 2

            For Each currentItem In m_parent.Items
                ' Each item is compared only with the items after it, so every pair is checked
                ' once.
                j = currentItem.Index + 1

                For i = j To m_parent.Items.Count - 1
                    nextItem = CType(m_parent.Items(i), ListBoxItem)
                    currentIteration += 1

                    ' currentIteration counts the comparisons made so far across both loops.
                    m_parent.OnValidatingBeginTime(New ValidatingBeginTimeEventArgs(totalIterationCount, currentIteration))

                    ' Only the long time strings are compared, so date parts are ignored and times
                    ' that match to the second count as equal.
                    If currentItem.BeginTime.ToLongTimeString() = nextItem.BeginTime.ToLongTimeString() Then
                        m_parent.WarningPanel.Text = "Внимание! Некоторые пункты в списке имеют одинаковое время начала воспроизведения."
                        m_parent.WarningPanel.Visible = True

                        valItem = currentItem
                        valForeColor = valItem.ForeColor
                        valItem.ForeColor = Color.Firebrick
                        ' The first clash ends the search, leaving the warning shown and the
                        ' earlier item of the pair in Firebrick.
                        Exit Sub
                    End If
                Next
            Next

            ' Reached only when no pair matched, including for an empty or single-item list, so
            ' the warning is hidden.
            m_parent.WarningPanel.Visible = False
        End Sub

        Public ReadOnly Property WarningText() As Array
            Get
                Return a_warningText
            End Get
        End Property
    End Class
#End Region

End Class

''' <summary>
''' Carries the item whose duration calculation has finished.
''' </summary>
Public Class EndCalculateDurationEventArgs
    Inherits EventArgs
    Private m_listBoxItem As ListBoxItem
    Public Sub New(ByVal item As ListBoxItem)
        m_listBoxItem = item
    End Sub
    Public ReadOnly Property Item() As ListBoxItem
        Get
            Return m_listBoxItem
        End Get
    End Property
End Class

''' <summary>
''' Carries progress for begin-time validation: the total from ValidateBeginTime and the 1-based
''' count of comparisons made so far.
''' </summary>
Public Class ValidatingBeginTimeEventArgs
    Inherits EventArgs
    Private m_iterationCount As Integer
    Private m_currentIteration As Integer

    Public Sub New(ByVal iterationCount As Integer, ByVal currentIteration As Integer)
        m_iterationCount = iterationCount
        m_currentIteration = currentIteration
    End Sub

    Public ReadOnly Property IterationCount() As Integer
        Get
            Return m_iterationCount
        End Get
    End Property

    Public ReadOnly Property CurrentIteration() As Integer
        Get
            Return m_currentIteration
        End Get
    End Property
End Class
