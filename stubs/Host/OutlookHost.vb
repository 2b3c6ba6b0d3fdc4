' Stand-in for Outlook as the host of the add-in: loads FenveDex.dll, creates ThisAddIn through
' the factory and runs the VSTO start-up sequence, shows the add-in's ribbon tabs, the explorer
' and the task panes the add-in adds; closing the window runs the add-in's shutdown.
' Start: mono OutlookHost.exe <mailbox folder> [add-in dll]
Imports System.Reflection
Imports Microsoft.Office.Interop.Outlook
Imports Microsoft.Office.Tools.Ribbon
Imports Microsoft.Office.Tools.Outlook

Public Class OutlookHost
    Implements IServiceProvider
    Public ReadOnly App As Microsoft.Office.Interop.Outlook.Application
    Public ReadOnly Window As ExplorerWindow
    Public ReadOnly Factory As New Factory
    Public Property AddIn As OutlookAddInBase
    Public ReadOnly Ribbons As New List(Of RibbonBase)

    Public Shared Sub Main(args As String())
        If args.Length = 0 Then
            Console.Error.WriteLine("usage: OutlookHost.exe <mailbox folder> [add-in dll]")
            Environment.Exit(2)
        End If
        Windows.Forms.Application.EnableVisualStyles()
        Dim host = Start(args(0), If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FenveDex.dll")))
        Windows.Forms.Application.Run(host.Window)
    End Sub

    Private Sub New(mailbox As String)
        App = New Microsoft.Office.Interop.Outlook.Application(mailbox)
        Dim explorer = App.Explorers.Add(App.Session.GetDefaultFolder(OlDefaultFolders.olFolderInbox))
        Window = New ExplorerWindow(explorer)
        explorer.Window = Window
        AddHandler Factory.TaskPaneAdded, AddressOf ShowTaskPane
        ' Shutdown always runs here when the window closes. Outlook's fast shutdown, by default,
        ' does not run an add-in's Shutdown.
        AddHandler Window.FormClosed, Sub() AddIn.RunShutdown()
    End Sub

    ''' <summary>Opens the mailbox, loads the add-in as Outlook does and shows the window.</summary>
    Public Shared Function Start(mailbox As String, addInPath As String) As OutlookHost
        Dim host As New OutlookHost(mailbox)
        Dim asm = Assembly.LoadFrom(addInPath)
        Dim addInType = asm.GetTypes().First(Function(t) GetType(OutlookAddInBase).IsAssignableFrom(t))
        host.AddIn = Activator.CreateInstance(addInType, host.Factory, host)
        host.Window.Show()
        host.AddIn.RunStartup()
        For Each t In asm.GetTypes().Where(Function(x) GetType(RibbonBase).IsAssignableFrom(x))
            Dim ribbon As RibbonBase = Activator.CreateInstance(t)
            host.Ribbons.Add(ribbon)
            host.ShowRibbon(ribbon)
            ribbon.RaiseLoad()
        Next
        Return host
    End Function

    Public Function GetService(serviceType As Type) As Object Implements IServiceProvider.GetService
        Return If(serviceType.IsInstanceOfType(App), App, Nothing)
    End Function

    Private Sub ShowTaskPane(pane As Microsoft.Office.Tools.CustomTaskPane)
        Dim frame As New Panel With {.Dock = DockStyle.Fill}
        frame.Controls.Add(pane.Control)
        pane.Control.Dock = DockStyle.Fill
        frame.Controls.Add(New Label With {.Text = pane.Title, .Dock = DockStyle.Top, .Height = 18})
        Window.PaneArea.Controls.Add(frame)
        Dim sync = Sub()
                       ' Top, bottom and floating panes all appear docked on the right here,
                       ' whereas Office places each pane where its DockPosition asks.
                       Window.PaneArea.Dock = If(pane.DockPosition = Microsoft.Office.Core.MsoCTPDockPosition.msoCTPDockPositionLeft, DockStyle.Left, DockStyle.Right)
                       Window.PaneArea.Width = If(pane.Visible, pane.Width, 0)
                       Window.PaneArea.Visible = pane.Visible
                   End Sub
        AddHandler pane.Changed, Sub() sync()
        sync()
    End Sub

    ''' <summary>Each tab with a label becomes a row of groups; each control follows its ribbon control.</summary>
    Private Sub ShowRibbon(ribbon As RibbonBase)
        Dim tabs As New TabControl With {.Dock = DockStyle.Fill}
        For Each ribbonTab In ribbon.Tabs.Where(Function(t) t.Label <> "")
            Dim page As New TabPage(ribbonTab.Label)
            Dim row As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False, .AutoScroll = True}
            For Each group In ribbonTab.Groups
                Dim box As New GroupBox With {.Text = group.Label, .Height = 96}
                Dim flow As New FlowLayoutPanel With {.Location = New Drawing.Point(6, 18), .AutoSize = True, .WrapContents = False}
                For Each item In group.Items
                    flow.Controls.Add(MakeControl(item))
                Next
                box.Controls.Add(flow)
                box.Width = Math.Max(flow.PreferredSize.Width + 12, 80)
                row.Controls.Add(box)
            Next
            page.Controls.Add(row)
            tabs.TabPages.Add(page)
            ' The custom tab opens already selected here, while Outlook opens on its own Home tab.
            If ribbonTab.ControlId.ControlIdType = RibbonControlIdType.Custom Then tabs.SelectedTab = page
        Next
        Window.RibbonArea.Controls.Add(tabs)
        Window.RibbonArea.Height = 130
    End Sub

    Private Function MakeControl(item As RibbonControl) As Control
        Dim c As Control
        If TypeOf item Is RibbonToggleButton Then
            Dim t = DirectCast(item, RibbonToggleButton)
            Dim box As New CheckBox With {.Appearance = Appearance.Button, .AutoCheck = False}
            AddHandler box.Click, Sub()
                                      t.Checked = Not t.Checked
                                      t.PerformClick()
                                  End Sub
            AddHandler item.Changed, Sub() box.Checked = t.Checked
            box.Checked = t.Checked
            c = box
        ElseIf TypeOf item Is RibbonButton Then
            Dim b As New Button
            AddHandler b.Click, Sub() DirectCast(item, RibbonButton).PerformClick()
            c = b
        ElseIf TypeOf item Is RibbonComboBox Then
            Dim r = DirectCast(item, RibbonComboBox)
            Dim combo As New ComboBox With {.Width = 160}
            Dim fill = Sub()
                           combo.Items.Clear()
                           combo.Items.AddRange(r.Items.Select(Function(i) CObj(i.Label)).ToArray())
                       End Sub
            AddHandler r.Items.ListChanged, Sub() fill()
            ' Only picking a listed entry reaches the ribbon combo box. Text typed into the box is
            ' not passed on, while in Office it raises TextChanged.
            AddHandler combo.SelectionChangeCommitted, Sub() r.ChooseText(combo.SelectedItem)
            fill()
            c = combo
        Else
            Dim menu = DirectCast(item, RibbonMenu)
            Dim b As New Button
            Dim strip As New ContextMenuStrip
            ' Only button entries are shown, so separators, toggle buttons and nested menus that
            ' an Office ribbon menu can hold are left out.
            For Each sub_ In menu.Items.OfType(Of RibbonButton)
                Dim entry = strip.Items.Add(sub_.Label)
                AddHandler entry.Click, Sub() sub_.PerformClick()
                Dim syncEntry = Sub()
                                    entry.Text = sub_.Label
                                    entry.Enabled = sub_.Enabled
                                    entry.Available = sub_.Visible
                                End Sub
                AddHandler sub_.Changed, Sub() syncEntry()
                syncEntry()
            Next
            AddHandler b.Click, Sub() strip.Show(b, 0, b.Height)
            c = b
        End If
        c.AutoSize = True
        c.Name = item.Name
        Dim sync = Sub()
                       If Not TypeOf c Is ComboBox Then c.Text = item.Label
                       c.Enabled = item.Enabled
                       c.Visible = item.Visible
                   End Sub
        AddHandler item.Changed, Sub() sync()
        sync()
        Return c
    End Function

    ''' <summary>The window control that shows this ribbon control (by its name).</summary>
    Public Function RibbonControl(name As String) As Control
        Return Window.RibbonArea.Controls.Find(name, True).FirstOrDefault()
    End Function
End Class
