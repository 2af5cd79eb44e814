' Stands in for AxMSComctlLib.AxTabStrip and MSComctlLib.Tab/Tabs (VB6 Common Controls TabStrip) over a WinForms TabControl.
Imports System.ComponentModel

Namespace AxMSComctlLib

    ''' <summary>
    ''' The TabStrip as a TabControl: each TabPage is a tab. Tabs and SelectedItem count from 1 as
    ''' the VB6 control does. BeforeClick comes before the selection moves (it can cancel),
    ''' ClickEvent after it.
    ''' </summary>
    Public Class AxTabStrip
        Inherits TabControl
        Implements ISupportInitialize

        Public Event BeforeClick(ByVal sender As Object, ByVal e As ITabStripEvents_BeforeClickEvent)
        Public Event ClickEvent As EventHandler
        Public Event MouseDownEvent(ByVal sender As Object, ByVal e As ITabStripEvents_MouseDownEvent)

        Private ReadOnly tabList As MSComctlLib.Tabs

        Public Property OcxState As AxHost.State

        Public Sub New()
            tabList = New MSComctlLib.Tabs(Me)
        End Sub

        Public ReadOnly Property Tabs As MSComctlLib.Tabs
            Get
                Return tabList
            End Get
        End Property

        Public ReadOnly Property SelectedItem As MSComctlLib.Tab
            Get
                If SelectedIndex < 0 Then Return Nothing
                Return tabList(SelectedIndex + 1)
            End Get
        End Property

        Protected Overrides Sub OnDeselecting(ByVal e As TabControlCancelEventArgs)
            MyBase.OnDeselecting(e)
            If SelectedIndex < 0 Then Exit Sub
            e.Cancel = BeforeClickCancels()
        End Sub

        ''' <summary>Raises BeforeClick; True when a handler cancelled the click.</summary>
        Private Function BeforeClickCancels() As Boolean
            Dim args As New ITabStripEvents_BeforeClickEvent(False)
            RaiseEvent BeforeClick(Me, args)
            Return args.cancel
        End Function

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent ClickEvent(Me, EventArgs.Empty)
        End Sub

        Friend Sub ClickSelected()
            If Not BeforeClickCancels() Then RaiseEvent ClickEvent(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            ' VB6 button codes: 1 left, 2 right, 4 middle.
            Dim button As Short = If(e.Button = MouseButtons.Left, 1S, If(e.Button = MouseButtons.Right, 2S, If(e.Button = MouseButtons.Middle, 4S, 0S)))
            RaiseEvent MouseDownEvent(Me, New ITabStripEvents_MouseDownEvent(button))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

    Public Class ITabStripEvents_BeforeClickEvent
        Public cancel As Boolean

        Public Sub New(ByVal cancel As Boolean)
            Me.cancel = cancel
        End Sub
    End Class

    Public Class ITabStripEvents_MouseDownEvent
        Public button As Short

        Public Sub New(ByVal button As Short)
            Me.button = button
        End Sub
    End Class

End Namespace

Namespace MSComctlLib

    ''' <summary>The strip's tabs, from 1 to Count, each over the TabPage at that position.</summary>
    Public Class Tabs
        Private ReadOnly strip As TabControl
        Private ReadOnly wrappers As New Dictionary(Of TabPage, Tab)

        Friend Sub New(ByVal strip As TabControl)
            Me.strip = strip
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return strip.TabPages.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Tab
            Get
                Dim page As TabPage = strip.TabPages(CInt(Index) - 1)
                If Not wrappers.ContainsKey(page) Then wrappers(page) = New Tab(strip, page)
                Return wrappers(page)
            End Get
        End Property

        Public Sub Remove(ByVal Index As Object)
            Dim page As TabPage = strip.TabPages(CInt(Index) - 1)
            wrappers.Remove(page)
            strip.TabPages.Remove(page)
        End Sub
    End Class

    Public Class Tab
        Private ReadOnly strip As TabControl
        Private ReadOnly page As TabPage

        Friend Sub New(ByVal strip As TabControl, ByVal page As TabPage)
            Me.strip = strip
            Me.page = page
        End Sub

        Public ReadOnly Property Index As Integer
            Get
                Return strip.TabPages.IndexOf(page) + 1
            End Get
        End Property

        Public Property Caption As String
            Get
                Return page.Text
            End Get
            Set(ByVal value As String)
                page.Text = value
            End Set
        End Property

        ''' <summary>The default member of a tab: its caption.</summary>
        Public ReadOnly Property _ObjectDefault As Object
            Get
                Return Caption
            End Get
        End Property

        Public Property Selected As Boolean
            Get
                Return strip.SelectedTab Is page
            End Get
            Set(ByVal value As Boolean)
                If Not value Then Exit Property
                ' Selecting the tab already selected clicks it again, as the VB6 control does.
                If strip.SelectedTab Is page Then DirectCast(strip, AxMSComctlLib.AxTabStrip).ClickSelected() Else strip.SelectedTab = page
            End Set
        End Property

        ''' <summary>Kept only: a TabControl draws no highlighted tab.</summary>
        Public Property HighLighted As Boolean
    End Class

End Namespace
