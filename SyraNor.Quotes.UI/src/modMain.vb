Imports System.Threading
Imports System.Configuration
Imports SyraNor.Quotes.QuariNia.Products
Imports SyraNor.Quotes.UI.modSharedFunctionality
Imports SyraNor.Quotes.UI.modDataAccess
Imports SyraNor.Quotes.QuariNia.Products.BUS
Imports SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods
Imports SyraNor.Quotes.QuotesWebUtils
Imports SyraNor.Quotes.UI.Resources
Imports System.Reflection
Imports System.IO
Imports System.Globalization

Module modMain

    Private _MainForm As MDIMain
    ''' <summary>
    ''' Read once when the module is initialised, before Main's body runs.
    ''' </summary>
    Private _appMode As String = GetAppMode()

    Private Property MainForm() As MDIMain
        Get
            Return _MainForm
        End Get
        Set(ByVal value As MDIMain)
            _MainForm = value
        End Set
    End Property


    <STAThread()>
    Public Sub Main()

        Try

            ' Registered first, so UI-thread exceptions raised later inside Application.Run go to
            ' HandleException.
            AddHandler Application.ThreadException, New ThreadExceptionEventHandler(AddressOf ThreadlExceptionHandler)
            Cursor.Current = Cursors.WaitCursor

            Dim applicationPath As String = String.Empty
            applicationPath = AppPath()

            'Show splash screen
            Dim splash As New frmSplash()
            splash.Show()
            splash.Refresh()

            'Set the thread culture European, even if the user's PC is not set to this
            Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
            ' Only this thread is affected; the UpdateFundDocs worker started below is given the
            ' same culture, as it writes and reads back its last-checked date.
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("de-DE")

            Initialisevars()

            ' When this returns False, Main ends without showing the main form.
            If CheckExpiryDate() Then
                'begin to open/setup the application

                UpgradeDatabase()
                'Update the PDF files when app starts


                If _appMode = "IRE01" Or _appMode = "GER01" Then
                    Dim workerThread As New Threading.Thread(AddressOf UpdateFundDocsInBackground)
                    ' A background thread does not keep the process alive, so closing the app can
                    ' cut a download short.
                    workerThread.IsBackground = True
                    workerThread.CurrentCulture = Thread.CurrentThread.CurrentCulture
                    workerThread.Start()
                End If

                'Close the splash screen
                splash.Close()
                splash = Nothing
                MainForm = New MDIMain
                MainForm.WindowState = FormWindowState.Maximized
                MainForm.Show()

                ' Without a successful sign-on Main returns and the process exits.
                If MainForm.SignOn Then
                    '// Open as Multi-document Interface (MDI)...
                    Application.Run(MainForm)
                End If

            End If


            '// and wait for application shutdown.

        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub

    ' the ThreadlExceptionHandler method receives any exceptions that occur on the main thread
    Private Sub ThreadlExceptionHandler(ByVal sender As Object, ByVal arguments As ThreadExceptionEventArgs)

        MainForm.ShowBusyGIF(False)
        Dim ex As Exception = arguments.Exception
        HandleException(ex)

    End Sub

    Friend Sub UpdateFundDocs()

        Dim LocalDirectory As String = ConfigurationManager.AppSettings("FundPdfRoot")
        Dim Portal As String = ConfigurationManager.AppSettings("WebXMLPath")
        Dim location As String = Assembly.GetExecutingAssembly().Location
        Dim LibraryPath As String = My.Computer.FileSystem.GetParentPath(location)


        Dim FundList As New List(Of clsFundDoc)

        Dim SourceXMLName As String = LibraryPath + "\FundDocs.xml"

        ' A missing setting converts to 0, so the check runs on every start.
        Dim interval As Int32 = Convert.ToInt32(ConfigurationManager.AppSettings("PDFDownloadInterval"))

        ' Calculate time to update next
        Dim lastUpdated As String = modDataAccess.GetQuotesDBConfigSetting("WEBDOCSLASTCHECKED")
        Dim nextUpdate As Date
        ' A missing setting counts as checked yesterday. With an interval of 1 the update runs
        ' today; with an interval of 7 it waits six more days.
        If lastUpdated = Nothing Then
            nextUpdate = Date.Today.AddDays(-1) 'Update - initialising config
            lastUpdated = nextUpdate.ToString()
        End If

        nextUpdate = Convert.ToDateTime(lastUpdated)
        nextUpdate = nextUpdate.AddDays(interval)

        ' Dates only; times of day play no part.
        If Date.Today < nextUpdate Then
            'Not yet time to update
            Return
        End If


        'Add PDF files if version number has changed or no files present in the Common area
        WebUtils.Portal = Portal
        ' A full path: under Mono (MONO_IOMAP) the "\" joins of WebUtils name a file only in a full path.
        WebUtils.LocalDirectory = Path.GetFullPath(LocalDirectory)

        If Convert.ToInt32(ConfigurationManager.AppSettings("UseProxy")) = 1 Then
            WebUtils.UseProxy = True
        End If

        WebUtils.SourceXMLName = WebUtils.Portal

        ' Each step stops the sequence on failure, so the last-checked date advances only after a
        ' full update, and the next start retries.
        If Not WebUtils.DownloadXMLList() Then Return
        If Not WebUtils.ParseXMLList() Then Return
        If Not WebUtils.UpdateDocuments() Then Return

        ' Log the last checked date
        modDataAccess.SetQuotesDBConfigSetting("WEBDOCSLASTCHECKED", Date.Today.ToString("dd/MM/yyyy"))

    End Sub

    ''' <summary>
    ''' The worker thread's start. A failure in the refresh (such as an unreadable last-checked date) ends it
    ''' as a failed step does, the last-checked date stays and the next start retries, instead of an
    ''' exception on this thread ending the whole program.
    ''' </summary>
    Friend Sub UpdateFundDocsInBackground()
        Try
            UpdateFundDocs()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes the exception to the log file and always shows the error box, even if logging fails.
    ''' </summary>
    Private Sub HandleException(ByVal ex As Exception)

        Dim message As New System.IO.StringWriter

        'Error event receives - display message and log
        Dim errorLogDir As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Logging.SyraNorLoggingFolder)
        Dim errorLogLocation As String = IO.Path.Combine(errorLogDir, ConfigurationManager.AppSettings("ErrorLogFile"))

        'Create the directory to log errors
        If Not IO.Directory.Exists(errorLogDir) Then
            IO.Directory.CreateDirectory(errorLogDir)
        End If

        message.WriteLine(Logging.ErrorMessage)
        message.WriteLine()
        message.WriteLine(Logging.LogFileMessage)
        message.WriteLine(errorLogLocation)

        Try 'Try to Log in all cases
            ' "True" overwrites the log and "False" appends; any other value throws here and skips
            ' the log write, but the Finally still shows the message.
            Dim appendFile As Boolean = Not Boolean.Parse(ConfigurationManager.AppSettings("ErrorLogOverwrite"))

            'Log the error
            Using outFile As New StreamWriter(errorLogLocation, appendFile)

                outFile.WriteLine(Logging.DateTimeHeader & " " & DateTime.Now.ToString)
                outFile.WriteLine(Logging.MessageHeader & " " & ex.ToString)
                outFile.WriteLine(Logging.SourceHeader & " " & ex.Source)
                outFile.WriteLine(Logging.CallStackHeader & " " & ex.StackTrace)
                outFile.WriteLine()

            End Using

            If MainForm Is Nothing Then MainForm = New MDIMain()
            MainForm.UpdateStatusNormal()

        Finally 'Display the error message
            MessageBox.Show(message.ToString, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub InitialiseVars()

    End Sub

    Private Function IsAnotherInstanceRunning() As Boolean
        Dim objProcessList As Process() = Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)
        ' The list includes this process, so an upper bound above 0 means at least two processes
        ' with this name.
        If UBound(objProcessList) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Method to check the expiry date of the applicaiton
    ''' </summary>
    Private Function CheckExpiryDate() As Boolean


        Dim appSetting As String = GetAppMode()
        Dim runApplication As Boolean = True

        Dim appExpPhase As String = ConfigurationManager.AppSettings("expRef")
        Dim appDecodePhase As String = Base64Decode(appExpPhase)
        ' Characters 2 to 9 of the decoded setting hold the date as month, year, day, e.g.
        ' "03202115" is 15 March 2021. Shorter text throws and reaches Main's handler.
        Dim appExpiryDate As Date = Date.ParseExact(appDecodePhase.Substring(2, 8), "MMyyyydd", System.Globalization.CultureInfo.InvariantCulture)
        Dim nextDealerNotifyChk As Date = appExpiryDate.AddDays(-30)

        ' On the expiry date itself the app still runs. After that, only IRE01 keeps running, and
        ' it still gets the message. In the 30 days before expiry, only IRE01 is warned.
        If Today > appExpiryDate Then

            'Message to say that it has expired and is no longer usable
            MessageBox.Show(GetLabelForTag(532), "SyraNor", MessageBoxButtons.OK, MessageBoxIcon.Error)

            If appSetting <> "IRE01" Then 'if not Ireland

                runApplication = False

            End If

        ElseIf Today > nextDealerNotifyChk Then 'if the next dealer notification date has passed

            If appSetting = "IRE01" Then

                MessageBox.Show(GetLabelForTag(532), "SyraNor", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        End If

        Return runApplication

    End Function

End Module
