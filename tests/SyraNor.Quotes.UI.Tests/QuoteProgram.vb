Imports System.IO
Imports System.Reflection
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Enums

''' <summary>
''' The quotes program as the tests drive it: its main window with a signed-on broker on a thread of
''' its own, the databases where modDataAccess looks for them, and helpers that reach the controls of
''' the open screen.
''' </summary>
Public NotInheritable Class QuoteProgram

    Public Shared ReadOnly Program As Assembly = Assembly.Load("AngebotVALBEREL")

    Private Shared _main As Form
    Private Shared WithEvents _dialogWatch As Timer

    ''' <summary>Texts of the dialogs that opened (each is answered "No" where it can be, else closed).</summary>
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
        _main.Invoke(steps)
    End Sub

    Private Shared Sub RunMain(ready As Threading.ManualResetEvent)
        InstallDatabases()
        ' An exception in an event handler fails the test instead of waiting in a dialog.
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("de-DE")
        _dialogWatch = New Timer With {.Interval = 300, .Enabled = True}
        _main = CType(Activator.CreateInstance(Program.GetType("SyraNor.Quotes.UI.MDIMain")), Form)
        Dim broker As New Broker With {.BrokerId = 1, .CompanyLine1 = "Testmakler GmbH", .Town = "Köln"}
        _main.GetType().GetField("_currentBroker", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(_main, broker)
        AddHandler _main.Shown, Sub() ready.Set()
        Application.Run(_main)
    End Sub

    Public Shared ReadOnly Property Main As Form
        Get
            Return _main
        End Get
    End Property

    ''' <summary>
    ''' A dialog runs its own message loop, so this timer still ticks while one waits for a click:
    ''' it notes the dialog's text and answers it.
    ''' </summary>
    Private Shared Sub AnswerDialogs(sender As Object, e As EventArgs) Handles _dialogWatch.Tick
        For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
            If open.Modal Then
                ' Mono's message box draws its text itself and keeps it in msgbox_text.
                Dim message = open.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                Dim text As String = If(message IsNot Nothing, CStr(message.GetValue(open)), String.Join(" ", AllControls(open).Select(Function(c) c.Text)))
                Dialogs.Add(open.Text & ": " & text)
                Dim no = AllControls(open).OfType(Of Button).FirstOrDefault(Function(b) b.Text = "No" OrElse b.Text = "Nein")
                If no IsNot Nothing Then no.PerformClick() Else open.Close()
            End If
        Next
    End Sub

    Private Shared Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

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

    ''' <summary>Opens a product as the product menu does and returns its screen.</summary>
    Public Shared Function ShowQuote(productId As Calculator_Types) As Form
        Main.GetType().GetMethod("ShowQuote").Invoke(Main, New Object() {productId, 0})
        Application.DoEvents()
        Return Main.ActiveMdiChild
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
        Dim button As ToolStripItem = Main.Controls.OfType(Of ToolStrip).SelectMany(Function(t) t.Items.Cast(Of ToolStripItem)).First(Function(i) i.Name = "cmdCalculateQuote")
        Assert.True(button.Enabled, "Calculate is not enabled")
        button.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>The amount a result label shows, e.g. "1.234,56 €".</summary>
    Public Shared Function Amount(label As Control) As Decimal
        Return Decimal.Parse(label.Text.Replace("€", "").Trim(), New Globalization.CultureInfo("de-DE"))
    End Function

    Public Shared Function Invoke(target As Object, method As String) As Object
        Return target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic, Nothing, Type.EmptyTypes, Nothing).Invoke(target, Nothing)
    End Function

    Public Shared Function Find(Of T As Control)(screen As Control, name As String) As T
        Dim found As Control() = screen.Controls.Find(name, True)
        Assert.True(found.Length > 0, "no control " & name)
        Return CType(found(0), T)
    End Function

End Class
