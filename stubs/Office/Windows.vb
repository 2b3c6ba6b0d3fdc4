' Stand-in for Outlook's windows: the explorer (folder tree, item list, reading pane, with room
' for a ribbon above and a task pane at the right) and the item window that Display opens.
Namespace Microsoft.Office.Interop.Outlook

    Friend Module FolderTree
        Sub Fill(nodes As TreeNodeCollection, folders As Folders)
            For Each f As Folder In folders
                Dim n = nodes.Add(f.FolderPath, f.Name)
                n.Tag = f
                Fill(n.Nodes, f.Folders)
            Next
        End Sub
    End Module

    Public Class ExplorerWindow
        Inherits Form
        Public ReadOnly Explorer As Explorer
        Public ReadOnly Folders As New TreeView With {.Dock = DockStyle.Left, .Width = 200, .HideSelection = False}
        Public ReadOnly ItemList As New ListView With {.Dock = DockStyle.Top, .Height = 260, .View = View.Details, .FullRowSelect = True, .MultiSelect = True, .HideSelection = False}
        Public ReadOnly ReadingPane As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both}
        ''' <summary>Where the host puts the ribbon (top) and the task pane (right).</summary>
        Public ReadOnly RibbonArea As New Panel With {.Dock = DockStyle.Top, .Height = 0}
        Public ReadOnly PaneArea As New Panel With {.Dock = DockStyle.Right, .Width = 0}
        Private ReadOnly Shown_ As New List(Of Object)
        Private Stale As Boolean

        Public Sub New(explorer As Explorer)
            Me.Explorer = explorer
            Text = "Outlook (stand-in)"
            Width = 1200
            Height = 760
            ItemList.Columns.Add("Objet / Nom", 320)
            ItemList.Columns.Add("De / Société", 220)
            ItemList.Columns.Add("Date", 140)
            Dim center As New Panel With {.Dock = DockStyle.Fill}
            center.Controls.Add(ReadingPane)
            center.Controls.Add(ItemList)
            Controls.Add(center)
            Controls.Add(Folders)
            Controls.Add(PaneArea)
            Controls.Add(RibbonArea)
            FolderTree.Fill(Folders.Nodes, explorer.App.Session.Folders)
            Folders.ExpandAll()
            AddHandler Folders.AfterSelect, AddressOf FolderChosen
            AddHandler ItemList.SelectedIndexChanged, AddressOf SelectionChanged
            AddHandler ItemList.DoubleClick, Sub() If ItemList.SelectedIndices.Count = 1 Then Shown_(ItemList.SelectedIndices(0)).Display()
            AddHandler ReadingPane.MouseUp, Sub() explorer.SelectedText = ReadingPane.SelectedText
            AddHandler ReadingPane.KeyUp, Sub() explorer.SelectedText = ReadingPane.SelectedText
            AddHandler explorer.Changed, Sub() ShowItems()
            AddHandler Activated, Sub() explorer.App.ActiveInspector = Nothing
            AddHandler explorer.App.MailboxChanged, AddressOf MailboxChanged
            AddHandler FormClosed, Sub() RemoveHandler explorer.App.MailboxChanged, AddressOf MailboxChanged
            ShowItems()
        End Sub

        Private Sub FolderChosen(sender As Object, e As TreeViewEventArgs)
            Explorer.CurrentFolder = Folders.SelectedNode.Tag
        End Sub

        ''' <summary>A change of the mailbox: shown once the add-in's command is over.</summary>
        Private Sub MailboxChanged(sender As Object, e As EventArgs)
            If Stale OrElse Not IsHandleCreated Then Exit Sub
            Stale = True
            BeginInvoke(New MethodInvoker(AddressOf ShowMailbox))
        End Sub

        ''' <summary>Shows the mailbox as it is now: the folders, the current one selected, then its items.</summary>
        Private Sub ShowMailbox()
            Stale = False
            RemoveHandler Folders.AfterSelect, AddressOf FolderChosen
            Folders.Nodes.Clear()
            FolderTree.Fill(Folders.Nodes, Explorer.App.Session.Folders)
            Folders.ExpandAll()
            If Explorer.CurrentFolder IsNot Nothing Then Folders.SelectedNode = Folders.Nodes.Find(Explorer.CurrentFolder.FolderPath, True).FirstOrDefault()
            AddHandler Folders.AfterSelect, AddressOf FolderChosen
            ShowItems()
        End Sub

        ''' <summary>Lists the current folder's items, or the search's; keeps the selection when it can.</summary>
        Public Sub ShowItems()
            Shown_.Clear()
            ItemList.Items.Clear()
            If Explorer.SearchResults IsNot Nothing Then
                Shown_.AddRange(Explorer.SearchResults)
                Text = "Résultats de la recherche - Outlook (stand-in)"
            ElseIf Explorer.CurrentFolder IsNot Nothing Then
                Shown_.AddRange(Explorer.CurrentFolder.Items.Cast(Of Object))
                Text = Explorer.CurrentFolder.FolderPath & " - Outlook (stand-in)"
            End If
            For Each it In Shown_
                If TypeOf it Is ContactItem Then
                    ItemList.Items.Add(New ListViewItem({it.FullName, it.CompanyName, ""}))
                ElseIf TypeOf it Is MailItem Then
                    ItemList.Items.Add(New ListViewItem({it.Subject, it.SenderEmailAddress, If(it.ReceivedTime = Date.MinValue, "", it.ReceivedTime.ToString())}))
                Else
                    ItemList.Items.Add(New ListViewItem({it.Subject, "", ""}))
                End If
            Next
            Explorer.Selection.SetItems({})
            ReadingPane.Text = ""
        End Sub

        ''' <summary>Shows the folder as it is now and selects the items at these positions (0-based), as a click does.</summary>
        Public Sub SelectItems(ParamArray indices As Integer())
            ShowItems()
            For Each i In indices
                ItemList.SelectedIndices.Add(i)
            Next
            SelectionChanged(Nothing, Nothing)
        End Sub

        Private Sub SelectionChanged(sender As Object, e As EventArgs)
            Explorer.Selection.SetItems(From i As Integer In ItemList.SelectedIndices Select Shown_(i))
            Explorer.SelectedText = ""
            ' With several items selected, this reading pane shows the plain Body of the first one
            ' (Selection is 1-based), whereas Outlook's reading pane shows the item's formatted
            ' body, or a count of the selected items rather than any one of them.
            ReadingPane.Text = If(Explorer.Selection.Count > 0, Explorer.Selection(1).Body, "")
        End Sub
    End Class

    ''' <summary>An item's fields, editable; Enregistrer saves, Envoyer sends a mail.</summary>
    Public Class ItemWindow
        Inherits Form
        Public ReadOnly Item As OutlookItem

        Public Sub New(item As OutlookItem)
            Me.Item = item
            Text = item.GetType().Name & " - " & If(TypeOf item Is ContactItem, DirectCast(item, ContactItem).FullName, item.Subject)
            Width = 520
            Height = 560
            Dim view As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ScrollBars = ScrollBars.Both, .Text = item.ToText()}
            Dim grid As New PropertyGrid With {.Dock = DockStyle.Top, .Height = 300, .SelectedObject = item, .ToolbarVisible = False}
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34}
            Dim save As New Button With {.Text = "Enregistrer"}
            AddHandler save.Click, Sub()
                                       item.Save()
                                       Close()
                                   End Sub
            buttons.Controls.Add(save)
            If TypeOf item Is MailItem Then
                Dim send As New Button With {.Text = "Envoyer"}
                AddHandler send.Click, Sub()
                                           DirectCast(item, MailItem).Send()
                                           Close()
                                       End Sub
                buttons.Controls.Add(send)
            End If
            AddHandler grid.PropertyValueChanged, Sub() view.Text = item.ToText()
            Controls.Add(view)
            Controls.Add(grid)
            Controls.Add(buttons)
            AddHandler Activated, Sub() If item.App IsNot Nothing Then item.App.ActiveInspector = item.GetInspector()
            AddHandler FormClosed, Sub() If item.App IsNot Nothing Then item.App.ActiveInspector = Nothing
        End Sub
    End Class
End Namespace
