' Stand-in for DevComponents.DotNetBar (not served): the crumb bar (a path of items; a click on an
' item lists its sub-items to choose from, raising SelectedItemChanging before the selection
' changes) and ListViewEx (a ListView with a border style).
Namespace DevComponents.DotNetBar

    Public Class CrumbBarItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of CrumbBarItem)
        Private ReadOnly mParent As CrumbBarItem
        Friend Sub New(ByVal parent As CrumbBarItem)
            mParent = parent
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As CrumbBarItem)
            item.Parent = mParent
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Partial Public Class CrumbBarItem
        Public Sub New()
            SubItems = New CrumbBarItemCollection(Me)
        End Sub
        Public Property Text As String = ""
        Public Property Tag As Object
        Public Property ImageIndex As Integer = -1
        Public Property Parent As CrumbBarItem
        Public ReadOnly Property SubItems As CrumbBarItemCollection
    End Class

    Public Class CrumbBarSelectionEventArgs
        Inherits EventArgs
        Public Sub New(ByVal item As CrumbBarItem)
            NewSelectedItem = item
        End Sub
        Public ReadOnly Property NewSelectedItem As CrumbBarItem
        Public Property Cancel As Boolean
    End Class

    Public Delegate Sub CrumbBarSelectionEventHandler(ByVal sender As Object, ByVal e As CrumbBarSelectionEventArgs)

    Partial Public Class CrumbBar
        Inherits Control

        Private mSelection As CrumbBarItem
        Private ReadOnly mZones As New List(Of KeyValuePair(Of Rectangle, CrumbBarItem))
        Public Event SelectedItemChanging As CrumbBarSelectionEventHandler

        Public ReadOnly Property Items As New CrumbBarItemCollection(Nothing)
        ''' <summary>
        ''' BackgroundStyle is stored but not used when painting. This stub always draws a plain
        ''' gray frame and "›" separators instead of styled crumb items.
        ''' </summary>
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property ContainerControlProcessDialogKey As Boolean

        ''' <summary>The item shown last; the path from the first item leads to it.</summary>
        Public Property SelectedItem As CrumbBarItem
            Get
                Return mSelection
            End Get
            Set(ByVal value As CrumbBarItem)
                Dim e As New CrumbBarSelectionEventArgs(value)
                RaiseEvent SelectedItemChanging(Me, e)
                If Not e.Cancel Then mSelection = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            mZones.Clear()
            Dim chemin As New List(Of CrumbBarItem)
            Dim i As CrumbBarItem = mSelection
            While i IsNot Nothing
                chemin.Insert(0, i)
                i = i.Parent
            End While
            Dim x As Integer = 4
            For Each item As CrumbBarItem In chemin
                Dim texte As String = item.Text & " ›"
                Dim taille As Size = TextRenderer.MeasureText(texte, Font)
                Dim zone As New Rectangle(x, (Height - taille.Height) \ 2, taille.Width, taille.Height)
                TextRenderer.DrawText(e.Graphics, texte, Font, zone.Location, ForeColor)
                mZones.Add(New KeyValuePair(Of Rectangle, CrumbBarItem)(zone, item))
                x += taille.Width + 2
            Next
            e.Graphics.DrawRectangle(Pens.Gray, 0, 0, Width - 1, Height - 1)
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            For Each z As KeyValuePair(Of Rectangle, CrumbBarItem) In mZones
                If z.Key.Contains(e.Location) Then
                    Dim menu As New ContextMenuStrip
                    menu.Items.Add(z.Value.Text).Tag = z.Value
                    For Each s As CrumbBarItem In z.Value.SubItems
                        menu.Items.Add(s.Text).Tag = s
                    Next
                    AddHandler menu.ItemClicked, Sub(o, a) SelectedItem = CType(a.ClickedItem.Tag, CrumbBarItem)
                    menu.Show(Me, e.Location)
                    Exit For
                End If
            Next
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Controls

    Partial Public Class ListViewEx
        Inherits ListView
        ''' <summary>
        ''' Border is stored but never applied, so this stub draws the list with ListView's default
        ''' border.
        ''' </summary>
        Public ReadOnly Property Border As New ElementStyle
    End Class

End Namespace
