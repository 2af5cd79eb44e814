' Stands in for DevExpress.XtraTab (tab control and pages) over the WinForms TabControl/TabPage.
Imports System.ComponentModel
Imports DevExpress.Utils

Namespace DevExpress.XtraTab

    Public Class PageAppearance
        Public ReadOnly Property PageClient As New AppearanceObject
    End Class

    Public Class TabPageChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class TabPageChangingEventArgs
        Inherits CancelEventArgs
    End Class

    ''' <summary>
    ''' A TabControl whose TabPages holds every page, shown or not: a page with PageVisible False is
    ''' kept there (same index) but taken off the strip. SelectedPageChanging comes while
    ''' SelectedTabPage is still the page being left (it can cancel), SelectedPageChanged after.
    ''' No page event is raised between BeginInit and EndInit.
    ''' </summary>
    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Public Event SelectedPageChanged(ByVal sender As Object, ByVal e As TabPageChangedEventArgs)
        Public Event SelectedPageChanging(ByVal sender As Object, ByVal e As TabPageChangingEventArgs)

        Private ReadOnly pages As XtraTabPageCollection
        Private pageToSelect As XtraTabPage
        Private initializing As Boolean

        Public Sub New()
            pages = New XtraTabPageCollection(Me)
        End Sub

        Public Shadows ReadOnly Property Appearance As New AppearanceObject

        Public Shadows ReadOnly Property TabPages As XtraTabPageCollection
            Get
                Return pages
            End Get
        End Property

        Public Shadows Property MultiLine As DefaultBoolean
            Get
                Return If(MyBase.Multiline, DefaultBoolean.True, DefaultBoolean.False)
            End Get
            Set(ByVal value As DefaultBoolean)
                MyBase.Multiline = (value = DefaultBoolean.True)
            End Set
        End Property

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(ByVal value As XtraTabPage)
                ' The designer may set it before the page is added; it is selected once it is.
                pageToSelect = value
                SelectPending()
            End Set
        End Property

        Public Property SelectedTabPageIndex As Integer
            Get
                Return pages.IndexOf(SelectedTabPage)
            End Get
            Set(ByVal value As Integer)
                SelectedTabPage = pages(value)
            End Set
        End Property

        ''' <summary>
        ''' Puts a page on the strip at its place among the shown pages, or takes it off. The
        ''' selected page stays selected; only if it was the one taken off does SelectedPageChanged
        ''' follow.
        ''' </summary>
        Friend Sub ShowPage(ByVal page As XtraTabPage, ByVal show As Boolean)
            Dim wasSelected As TabPage = SelectedTab
            Dim wasInitializing As Boolean = initializing
            initializing = True
            Try
                If Not show Then
                    MyBase.TabPages.Remove(page)
                ElseIf Not MyBase.TabPages.Contains(page) Then
                    Dim position As Integer = 0
                    For i As Integer = 0 To pages.IndexOf(page) - 1
                        If MyBase.TabPages.Contains(pages(i)) Then position += 1
                    Next
                    MyBase.TabPages.Insert(position, page)
                End If
                If wasSelected IsNot Nothing AndAlso MyBase.TabPages.Contains(wasSelected) Then SelectedTab = wasSelected
            Finally
                initializing = wasInitializing
            End Try
            If SelectedTab IsNot wasSelected AndAlso Not initializing Then RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs)
        End Sub

        Friend Sub SelectPending()
            If pageToSelect Is Nothing OrElse Not MyBase.TabPages.Contains(pageToSelect) Then Exit Sub
            SelectedTab = pageToSelect
            pageToSelect = Nothing
        End Sub

        Protected Overrides Sub OnDeselecting(ByVal e As TabControlCancelEventArgs)
            MyBase.OnDeselecting(e)
            If initializing OrElse SelectedTab Is Nothing Then Exit Sub
            Dim args As New TabPageChangingEventArgs
            RaiseEvent SelectedPageChanging(Me, args)
            e.Cancel = args.Cancel
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not initializing Then RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initializing = False
        End Sub
    End Class

    Public Class XtraTabPage
        Inherits TabPage

        Private visibleOnStrip As Boolean = True
        Friend Owner As XtraTabControl

        Public ReadOnly Property Appearance As New PageAppearance

        Public Property PageVisible As Boolean
            Get
                Return visibleOnStrip
            End Get
            Set(ByVal value As Boolean)
                visibleOnStrip = value
                If Owner IsNot Nothing Then Owner.ShowPage(Me, value)
            End Set
        End Property
    End Class

    ''' <summary>All pages of an XtraTabControl, shown or hidden, from index 0.</summary>
    Public Class XtraTabPageCollection
        Private ReadOnly owner As XtraTabControl
        Private ReadOnly list As New List(Of XtraTabPage)

        Friend Sub New(ByVal owner As XtraTabControl)
            Me.owner = owner
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As XtraTabPage
            Get
                Return list(index)
            End Get
        End Property

        Public Function IndexOf(ByVal page As XtraTabPage) As Integer
            Return list.IndexOf(page)
        End Function

        Public Sub AddRange(ByVal pages As XtraTabPage())
            For Each page As XtraTabPage In pages
                list.Add(page)
                page.Owner = owner
                owner.ShowPage(page, page.PageVisible)
            Next
            owner.SelectPending()
        End Sub
    End Class

End Namespace
