' Stand-in for the bar manager of DevComponents' DotNetBar, a commercial control library that no
' registry serves, written from this program's calls. It builds the bars of the XML definition
' that DefinitionName names (embedded in the parent form's program) into the dock sites as tool
' strips, and raises ItemClick with the clicked item as sender.

Public Class DotNetBarManager
    Inherits Component

    Public Event ItemClick As EventHandler
    Public ReadOnly AutoDispatchShortcuts As New List(Of eShortcut)
    Public TopDockSite, BottomDockSite, LeftDockSite, RightDockSite As DockSite
    Public DefinitionName As String
    Public ParentForm As Form
    Public Style As eDotNetBarStyle
    Private barList As Dictionary(Of String, Bar)

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub

    ''' <summary>
    ''' The bars by name; the definition is built on the first call.
    ''' </summary>
    Public ReadOnly Property Bars As Dictionary(Of String, Bar)
        Get
            If barList Is Nothing Then LoadDefinition()
            Return barList
        End Get
    End Property

    Public Function GetItem(ByVal name As String) As BaseItem
        For Each b As Bar In Bars.Values
            If b.Items.ContainsKey(name) Then Return b.Items(name)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Reads &lt;Bar Name Dock&gt; elements holding &lt;Button&gt; and &lt;Label&gt; items, each with Name
    ''' and Text, and docks each bar in the dock site that Dock (Top or Bottom) names.
    ''' </summary>
    Private Sub LoadDefinition()
        barList = New Dictionary(Of String, Bar)
        Dim doc As New XmlDocument
        doc.Load(ParentForm.GetType().Assembly.GetManifestResourceStream(DefinitionName))
        For Each barNode As XmlElement In doc.DocumentElement.SelectNodes("Bar")
            Dim strip As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden}
            Dim b As New Bar
            For Each itemNode As XmlElement In barNode.SelectNodes("*")
                Dim tsi As ToolStripItem
                If itemNode.Name = "Button" Then tsi = New ToolStripButton Else tsi = New ToolStripLabel
                tsi.Name = itemNode.GetAttribute("Name")
                Dim item As New BaseItem(tsi) With {.Name = tsi.Name, .Text = itemNode.GetAttribute("Text")}
                AddHandler tsi.Click, Sub() RaiseEvent ItemClick(item, EventArgs.Empty)
                strip.Items.Add(tsi)
                b.Items.Add(item.Name, item)
            Next
            Select Case barNode.GetAttribute("Dock")
                Case "Top" : TopDockSite.Controls.Add(strip)
                Case "Bottom" : BottomDockSite.Controls.Add(strip)
            End Select
            barList.Add(barNode.GetAttribute("Name"), b)
        Next
    End Sub
End Class

Public Class Bar
    Public ReadOnly Items As New Dictionary(Of String, BaseItem)
End Class

''' <summary>
''' A bar item; its Text and Enabled show on the tool strip item in the window.
''' </summary>
Public Class BaseItem
    Private ReadOnly stripItem As ToolStripItem
    Public Name As String
    Public SystemItem As Boolean

    Public Sub New(ByVal stripItem As ToolStripItem)
        Me.stripItem = stripItem
    End Sub

    Public Property Text As String
        Get
            Return stripItem.Text
        End Get
        Set(ByVal value As String)
            stripItem.Text = value
        End Set
    End Property

    Public Property Enabled As Boolean
        Get
            Return stripItem.Enabled
        End Get
        Set(ByVal value As Boolean)
            stripItem.Enabled = value
        End Set
    End Property
End Class
