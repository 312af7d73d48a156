Imports System.Configuration
Imports System.IO
Imports System.Reflection
Imports SyraNor.Quotes.QuariNia.Enums

' One program runs for all tests, and a test's dialogs take the program's whole attention.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The quotes program as the tests drive it, begun behind its expiry check as Main goes on from
''' there: the databases installed where modDataAccess looks for them, the quotes database upgraded,
''' the main window shown and a broker signed on, on a thread of its own. Dialogs are answered by a
''' timer; documents and links the program hands to the desktop are noted instead of opened.
''' </summary>
Public NotInheritable Class QuoteProgram

    Public Shared ReadOnly Program As Assembly = Assembly.Load("AngebotVALBEREL")

    Private Shared _main As Form
    Private Shared WithEvents _dialogWatch As Timer
    Private Shared ReadOnly _answered As New HashSet(Of Form)
    Private Shared ReadOnly _answers As New Queue(Of KeyValuePair(Of String, Action(Of Form)))

    ''' <summary>The per-user folder (ApplicationData) of this run.</summary>
    Public Shared ReadOnly UserFolder As String = Path.Combine(Path.GetTempPath(), "quotes-user-" & Guid.NewGuid().ToString("N"))

    ''' <summary>Texts of the dialogs that opened without a scripted answer (each answered "No" where it can be, else closed).</summary>
    Public Shared ReadOnly Dialogs As New List(Of String)

    ''' <summary>
    ''' Runs a step of a test on the program's own thread, where its main window was made and its
    ''' messages run, with the culture Main sets.
    ''' </summary>
    Public Shared Sub Run(steps As Action)
        SyncLock Dialogs
            If _main Is Nothing Then
                Dim ready As New Threading.ManualResetEvent(False)
                Dim ui As New Threading.Thread(Sub() RunMain(ready))
                ui.SetApartmentState(Threading.ApartmentState.STA)
                ui.IsBackground = True
                ui.Start()
                ready.WaitOne()
            End If
        End SyncLock
        ' Invoke runs the steps under the caller's culture, so the caller takes the one Main sets.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("de-DE")
        _main.Invoke(Sub()
                         Dialogs.Clear()
                         _answers.Clear()
                         steps()
                         Assert.True(_answers.Count = 0, "a dialog did not open: " & String.Join(", ", _answers.Select(Function(a) a.Key)))
                     End Sub)
    End Sub

    Private Shared Sub RunMain(ready As Threading.ManualResetEvent)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", UserFolder)
        Environment.SetEnvironmentVariable("PATH", Opener() & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        InstallDatabases()
        ' An exception in an event handler fails the test instead of waiting in a dialog.
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("de-DE")
        _dialogWatch = New Timer With {.Interval = 200, .Enabled = True}
        Program.GetType("SyraNor.Quotes.UI.modDataAccess").GetMethod("UpgradeDatabase").Invoke(Nothing, Nothing)
        _main = CType(Activator.CreateInstance(Program.GetType("SyraNor.Quotes.UI.MDIMain"), True), Form)
        Program.GetType("SyraNor.Quotes.UI.modMain").GetField("_MainForm", BindingFlags.Static Or BindingFlags.NonPublic).SetValue(Nothing, _main)
        _main.WindowState = FormWindowState.Maximized
        _main.Show()
        ' The first sign-on finds no broker: one is added from the sign-on dialog.
        Answer("frmSignOn", Sub(signOn) Click(signOn, "cmdAdd"))
        Answer("frmBroker", Sub(broker) FillBroker(broker, "Testmakler GmbH", "Muster", "Köln"))
        Invoke(_main, "SignOn")
        ready.Set()
        Application.Run(_main)
    End Sub

    Public Shared ReadOnly Property Main As Form
        Get
            Return _main
        End Get
    End Property

    ''' <summary>
    ''' The next dialog of this kind (its type's name, e.g. frmOpen or MessageBoxForm) is handed to
    ''' the action once it shows; dialogs of other kinds before it get the usual answer.
    ''' </summary>
    Public Shared Sub Answer(kind As String, action As Action(Of Form))
        _answers.Enqueue(New KeyValuePair(Of String, Action(Of Form))(kind, action))
    End Sub

    ''' <summary>Answers the next message box with this button, e.g. Yes or Cancel.</summary>
    Public Shared Sub Answer(button As String)
        Answer("MessageBoxForm", Sub(box) Click(box, button))
    End Sub

    ''' <summary>
    ''' A dialog runs its own message loop, so this timer still ticks while one waits for a click:
    ''' the newest dialog gets the next scripted answer, or has its text noted and is answered.
    ''' The answer runs after the tick, so a dialog it opens is answered by a later tick.
    ''' </summary>
    Private Shared Sub AnswerDialogs(sender As Object, e As EventArgs) Handles _dialogWatch.Tick
        Dim open As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not _answered.Contains(f))
        If open Is Nothing Then Return
        _answered.Add(open)
        If _answers.Count > 0 AndAlso _answers.Peek().Key = open.GetType().Name Then
            open.BeginInvoke(_answers.Dequeue().Value, open)
        Else
            Dialogs.Add(open.Text & ": " & DialogText(open))
            Dim no = AllControls(open).OfType(Of Button).FirstOrDefault(Function(b) b.Text = "No" OrElse b.Text = "Nein")
            open.BeginInvoke(Sub() If no IsNot Nothing Then no.PerformClick() Else open.Close())
        End If
    End Sub

    ''' <summary>Mono's message box draws its text itself and keeps it in msgbox_text.</summary>
    Public Shared Function DialogText(dialog As Form) As String
        Dim message = dialog.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return If(message IsNot Nothing, CStr(message.GetValue(dialog)), String.Join(" ", AllControls(dialog).Select(Function(c) c.Text)))
    End Function

    Private Shared Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>Clicks a button of a dialog, found by name or by its text.</summary>
    Public Shared Sub Click(dialog As Form, button As String)
        Dim target = AllControls(dialog).OfType(Of IButtonControl).Cast(Of Control).First(Function(b) b.Name = button OrElse b.Text = button)
        CType(target, IButtonControl).PerformClick()
    End Sub

    ''' <summary>Enters a broker in frmBroker as a user types it, and confirms.</summary>
    Public Shared Sub FillBroker(dialog As Form, company As String, surname As String, town As String)
        Enter(dialog, "txtCompLine1", company)
        Enter(dialog, "txtSurName", surname)
        Enter(dialog, "txtTown", town)
        Enter(dialog, "txtStreet", "")
        Click(dialog, "cmdOK")
    End Sub

    ''' <summary>
    ''' Resources and rates are read from CommonApplicationData\SyraNorData, as an installation puts
    ''' them; the relative paths of the test configuration start in the test folder.
    ''' </summary>
    Private Shared Sub InstallDatabases()
        Dim here As String = Path.GetDirectoryName(GetType(QuoteProgram).Assembly.Location)
        Environment.CurrentDirectory = here
        Dim target As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "SyraNorData")
        Directory.CreateDirectory(target)
        For Each db As String In Directory.GetFiles(Path.Combine(here, "SyraNorData"))
            File.Copy(db, Path.Combine(target, Path.GetFileName(db)), True)
        Next
    End Sub

    ''' <summary>
    ''' The desktop's opener (xdg-open) as the program finds it on the PATH: it notes what it is
    ''' asked to open in the file Opened reads.
    ''' </summary>
    Private Shared Function Opener() As String
        Dim folder As String = Path.Combine(UserFolder, "bin")
        Directory.CreateDirectory(folder)
        Dim script As String = Path.Combine(folder, "xdg-open")
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & Path.Combine(UserFolder, "opened.txt") & """" & vbLf)
        Process.Start("chmod", "+x """ & script & """").WaitForExit()
        Return folder
    End Function

    ''' <summary>What the program has handed to the desktop to open, the latest last.</summary>
    Public Shared Function Opened() As String
        Dim file As String = Path.Combine(UserFolder, "opened.txt")
        For i As Integer = 1 To 50
            If IO.File.Exists(file) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Dim lines As String() = IO.File.ReadAllLines(file)
        IO.File.Delete(file)
        Return lines.Last()
    End Function

    ''' <summary>
    ''' Changes a setting of the program's configuration as this run has read it. Mono reads the
    ''' configuration file once (its RefreshSection does nothing), so the loaded one is changed.
    ''' </summary>
    Public Shared Sub Setting(key As String, value As String)
        Dim system As Object = GetType(ConfigurationManager).GetProperty("ConfigurationSystem", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        Dim loaded = CType(system.GetType().GetProperty("Configuration", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(system), Configuration)
        loaded.AppSettings.Settings.Remove(key)
        loaded.AppSettings.Settings.Add(key, value)
    End Sub

    ''' <summary>Opens a product as the product menu does and returns its screen.</summary>
    Public Shared Function ShowQuote(productId As Calculator_Types) As Form
        Main.GetType().GetMethod("ShowQuote").Invoke(Main, New Object() {productId, 0})
        Application.DoEvents()
        Return Main.ActiveMdiChild
    End Function

    ''' <summary>Clicks an item of the main window's menu or tool bar, found by name.</summary>
    Public Shared Sub MenuClick(name As String)
        Dim target As ToolStripItem = Item(name)
        Assert.True(target.Enabled, name & " is not enabled")
        target.PerformClick()
        Application.DoEvents()
    End Sub

    Public Shared Function Item(name As String) As ToolStripItem
        Dim items = Main.Controls.OfType(Of ToolStrip).SelectMany(Function(t) AllItems(t.Items))
        Return items.First(Function(i) i.Name = name)
    End Function

    Private Shared Function AllItems(items As ToolStripItemCollection) As IEnumerable(Of ToolStripItem)
        Return items.Cast(Of ToolStripItem).SelectMany(Function(i) {i}.Concat(If(TypeOf i Is ToolStripDropDownItem, AllItems(CType(i, ToolStripDropDownItem).DropDownItems), Enumerable.Empty(Of ToolStripItem))))
    End Function

    ''' <summary>
    ''' Enters a value as a user would: "#n" picks item n of a combo box, "x"/"" ticks or clears a
    ''' check box, a radio button is chosen, anything else becomes the control's text.
    ''' </summary>
    Public Shared Sub Enter(screen As Control, name As String, value As String)
        Dim target As Control = Find(Of Control)(screen, name)
        target.Focus()
        If TypeOf target Is ComboBox AndAlso value.StartsWith("#") Then
            Dim list = CType(target, ComboBox)
            Assert.True(CInt(value.Substring(1)) < list.Items.Count, name & " offers " & list.Items.Count & " items")
            list.SelectedIndex = CInt(value.Substring(1))
        ElseIf TypeOf target Is CheckBox Then
            CType(target, CheckBox).Checked = (value = "x")
        ElseIf TypeOf target Is RadioButton Then
            CType(target, RadioButton).Checked = True
        Else
            target.Text = value
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>Clicks Calculate on the main window's tool bar.</summary>
    Public Shared Sub Calculate()
        MenuClick("cmdCalculateQuote")
    End Sub

    ''' <summary>The amount a result label shows, e.g. "1.234,56 €".</summary>
    Public Shared Function Amount(label As Control) As Decimal
        Return Decimal.Parse(label.Text.Replace("€", "").Trim(), New Globalization.CultureInfo("de-DE"))
    End Function

    Public Shared Function Invoke(target As Object, method As String) As Object
        Return target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic, Nothing, Type.EmptyTypes, Nothing).Invoke(target, Nothing)
    End Function

    ''' <summary>Calls a member of one of the program's modules, e.g. modDataAccess.</summary>
    Public Shared Function CallModule(moduleName As String, method As String, ParamArray args As Object()) As Object
        Return Program.GetType("SyraNor.Quotes.UI." & moduleName).GetMethod(method, BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(Nothing, args)
    End Function

    Public Shared Function Find(Of T As Control)(screen As Control, name As String) As T
        Dim found As Control() = screen.Controls.Find(name, True)
        Assert.True(found.Length > 0, "no control " & name)
        Return CType(found(0), T)
    End Function

End Class
