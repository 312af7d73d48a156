' Modal print dialog that collects printer, copy count, preview-or-print, printout type, offer
' selection and cover page/PIB/BI choices, then exposes them as public properties. The caller sets
' the Show* and DisableChkPIBandBI flags before showing the form, because the Load handler reads
' them to decide which frames and checkboxes appear. Control events keep the OK button's enabled
' state in step with the selections through EnableOKCmd and EnablePrint. The OK and Print All
' buttons copy the control state into properties and close with DialogResult.OK, after which
' GetPrintData packages part of that state.
Imports System.Drawing.Printing
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Printing

Namespace Printing
Friend Class frmPrintOptions
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Read once when the form is created; offer checkboxes, their frames and the default non-rated
    ''' choice are active only when it equals "IRE01".
    ''' </summary>
    Private _appMode As String = GetAppMode()
    Public Property ShowPrintType As Boolean
    Public Property ShowOffer1 As Boolean
    Public Property ShowOffer2 As Boolean
    Public Property ShowOffer3 As Boolean
    Public Property IsPrintingCoverPage As Boolean
    Public Property IsPrintingPIB As Boolean
    Public Property IsPrintingBI As Boolean
    Public Property ShowPIBOptions As Boolean = False
    Public Property DisableChkPIBandBI As Boolean = False
    Public Property PrintPreview As Boolean
    Public Property PrintoutType As PrintoutType
    Public Property SelectedPrinter As String
    Public Property NumberOfCopies As Integer
    Public Property PrintBroker As Boolean
    Public Property PrintStandardOffer As Boolean
    Public Property PrintOffer1 As Boolean
    Public Property PrintOffer2 As Boolean
    Public Property PrintOffer3 As Boolean
    Public Property MainForm As MDIMain
    Public Property EnableToPrint As Boolean = True
	
	Private Sub EnableOKCmd()
		If OptPrintRatedQuote.Checked Then
			
			' Equivalent to any of the three offers being checked; for example, offer 1 unchecked
			' and offer 2 checked gives Not(True AndAlso False) = True, so OK is enabled.
			cmdOK.Enabled =  Not (Not chkOffer1.Checked AndAlso Not chkOffer2.Checked) OrElse chkOffer3.Checked
		Else
			
			cmdOK.Enabled = True
		End If
	End Sub
	
    Private Sub SetOfferOptions()

        ' Offer controls show only in "IRE01" mode when at least one ShowOffer flag is set; each
        ' checkbox then also needs its own flag.
        Dim visibility As Boolean = _appMode = "IRE01" AndAlso ((ShowOffer1 OrElse ShowOffer2) OrElse ShowOffer3)
        framePrintOptions.Visible = visibility
        FrameOptions.Visible = visibility
        chkOffer1.Visible = visibility AndAlso ShowOffer1
        chkOffer2.Visible = visibility AndAlso ShowOffer2
        chkOffer3.Visible = visibility AndAlso ShowOffer3
        ' Print All starts hidden; only cmdOK_Click is reachable until other code shows it.
        cmdPrintAll.Visible = False

        ' Outside "IRE01" mode, or with no offers to show, the rated-quote option cannot be
        ' chosen.
        OptPrintRatedQuote.Enabled = visibility

        grpPIBOptions.Visible = ShowPIBOptions

        SetPrintOptions()

    End Sub

    Private Sub SetPrintOptions()
        FraPrintType.Visible = ShowPrintType
    End Sub


    Private Sub LoadPrinters()

        Dim printerSetting As String = String.Empty

        If printerSetting = String.Empty Then
            ' Preselects the system default printer, since printerSetting is always empty at this
            ' point.
            printerSetting = (New PrinterSettings).PrinterName
        End If

        Dim pr As String
        Dim idx As Integer

        cboPrinters.Items.Clear()


        ' Each installed printer is added, and the one matching the default name becomes the
        ' selection.
        For Each pr In PrinterSettings.InstalledPrinters
            idx = cboPrinters.Items.Add(pr)
            If pr = printerSetting Then
                cboPrinters.SelectedIndex = idx
            End If
        Next pr

        ' With no printers installed the list stays empty and locked, so SelectedPrinter ends up
        ' as the combo's empty text.
        If cboPrinters.Items.Count = 0 Then
            ShowWarning("Warning: Before you can Print with Angebots, you need to install a printer." & vbCr & _
                        "To do this, click Start, point to Settings, Click Printers, and then double-click Add Printer.")
            cboPrinters.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Shared exit for both print buttons: it copies printer, copies and broker choice into
    ''' properties before closing with OK.
    ''' </summary>
    Private Sub CloseForPrint()
        SelectedPrinter = cboPrinters.Text
        NumberOfCopies = QuariNia.ExtensionMethods.modExtensionMethods.ToInt16(numCopies.Text)
        PrintBroker = chkBrokerData.Checked
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' The returned object carries printer, copies, preview, printout type and the cover/PIB/BI
    ''' flags; the offer selections and PrintStandardOffer are read from the form's properties
    ''' instead. ReportLayout is always Standard.
    ''' </summary>
    Public Function GetPrintData() As PrintOptions

        Dim po As New PrintOptions

        po.NumberOfCopies = NumberOfCopies
        po.PrintBroker = PrintBroker
        po.PrintoutType = PrintoutType
        po.PrintPreview = PrintPreview
        po.SelectedPrinter = SelectedPrinter
        po.ReportLayout = ReportLayout.Standard
        po.IsPrintingBI = IsPrintingBI
        po.IsPrintingPIB = IsPrintingPIB
        po.IsPrintingCoverPage = IsPrintingCoverPage

        Return po

    End Function

    Private Sub frmPrint_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load

        Localize(Me)

        LoadPrinters()

        ' Runs after the printers are loaded and before the defaults below, so the visibility set
        ' here is what the later handlers see.
        SetOfferOptions()

        ' Checking preview through its handler locks the printer list and sets PrintPreview to
        ' True.
        OptPreview.Checked = True
        OptPrinterChoice.Enabled = False

        OptPreview.Text = SyraNor.Quotes.MelvaVel.Localisation.GetText(9612)
        OptPrinterChoice.Text = SyraNor.Quotes.MelvaVel.Localisation.GetText(9613)

        PrintoutType = PrintoutType.Full

        If _appMode = "IRE01" Then
            ' In "IRE01" mode a non-rated quote is the default, and its handler clears all offer
            ' checkboxes.
            OptPrintNonRatedQuote.Checked = True
        End If

        ' When the caller disables them, both PIB checkboxes are cleared before being locked, so
        ' cmdOK_Click reads them as False.
        If DisableChkPIBandBI = True Then
            ChkPIB.Checked = False
            ChkPIB.Enabled = False
            ChkPIBandBI.Checked = False
            ChkPIBandBI.Enabled = False
        End If

    End Sub

    Private Sub OptPrinterChoice_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles OptPrinterChoice.CheckedChanged
        If OptPrinterChoice.Checked Then
            If Not OptPrinterChoice.Checked Then
                OptPreview.Checked = True
                PrintPreview = True
                optPrintType_2.Enabled = False
            Else
                OptPreview.Checked = False
                PrintPreview = False
                ' Parsed as Enabled = (chkOffer1.Enabled = False) OrElse (chkOffer1.Visible =
                ' False): "Both" is offered for real printing only while offer 1 is hidden or
                ' disabled.
                optPrintType_2.Enabled = chkOffer1.Enabled = False OrElse chkOffer1.Visible = False
            End If
        End If
    End Sub

    Private Sub OptPreview_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles OptPreview.CheckedChanged
        If OptPreview.Checked Then
            cboPrinters.Enabled = False
            ' While previewing, the list is locked and shows the default printer, which
            ' CloseForPrint then reports as SelectedPrinter.
            cboPrinters.Text = (New PrinterSettings).PrinterName

            If Not OptPreview.Checked Then
                OptPrinterChoice.Checked = True
                PrintPreview = False
                optPrintType_2.Enabled = True
            Else
                OptPrinterChoice.Checked = False
                PrintPreview = True
                optPrintType_2.Enabled = False

                ' Preview cannot produce "Both", so a prior Both choice falls back to the full
                ' printout.
                If PrintoutType = PrintoutType.Both Then
                    optPrintType_0.Checked = True
                End If
            End If
        Else
            cboPrinters.Enabled = True
        End If
    End Sub

    Private Sub optPrintType_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPrintType_0.CheckedChanged
        PrintoutType = PrintoutType.Full
        ' PIB options appear for full and combined printouts but are hidden for the short one.
        grpPIBOptions.Visible = ShowPIBOptions
        EnablePrint()
    End Sub

    Private Sub optPrintType_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPrintType_1.CheckedChanged
        PrintoutType = PrintoutType.Short
        grpPIBOptions.Visible = False
        EnablePrint()
    End Sub

    Private Sub optPrintType_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPrintType_2.CheckedChanged
        PrintoutType = PrintoutType.Both
        grpPIBOptions.Visible = ShowPIBOptions
    End Sub

    Private Sub OptPrintRatedQuote_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles OptPrintRatedQuote.CheckedChanged
        ' Offer checkboxes are usable only when visible and a rated quote is chosen.
        chkOffer1.Enabled = chkOffer1.Visible AndAlso OptPrintRatedQuote.Checked
        chkOffer2.Enabled = chkOffer2.Visible AndAlso OptPrintRatedQuote.Checked
        chkOffer3.Enabled = chkOffer3.Visible AndAlso OptPrintRatedQuote.Checked

        EnableOKCmd()
    End Sub

    Private Sub chkOffer_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkOffer1.CheckedChanged, chkOffer2.CheckedChanged, chkOffer3.CheckedChanged
        EnableOKCmd()
    End Sub

    Private Sub OptPrintNonRatedQuote_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OptPrintNonRatedQuote.CheckedChanged
        ' Switching to non-rated clears every offer, so cmdOK_Click computes PrintStandardOffer as
        ' True.
        FrameOptions.Enabled =  Not OptPrintNonRatedQuote.Checked
        chkOffer1.Checked = False
        chkOffer2.Checked = False
        chkOffer3.Checked = False
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdPrintAll_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdPrintAll.Click
        MainForm.ShowBusyGIF(True)
        ' Print All selects every visible offer regardless of its checkbox and never marks the
        ' standard offer.
        PrintOffer1 = chkOffer1.Visible
        PrintOffer2 = chkOffer2.Visible
        PrintOffer3 = chkOffer3.Visible
        PrintStandardOffer = False
        CloseForPrint()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click

        MainForm.ShowBusyGIF(True)

        PrintOffer1 = chkOffer1.Visible AndAlso chkOffer1.Checked
        PrintOffer2 = chkOffer2.Visible AndAlso chkOffer2.Checked
        PrintOffer3 = chkOffer3.Visible AndAlso chkOffer3.Checked

        IsPrintingCoverPage = chkCoverPage.Checked
        IsPrintingBI = ChkPIBandBI.Checked
        ' PIB and BI includes PIB, so checking only ChkPIBandBI sets both IsPrintingBI and
        ' IsPrintingPIB to True.
        IsPrintingPIB = ChkPIB.Checked OrElse ChkPIBandBI.Checked

        ' With no offer selected, for example a non-rated quote, the standard offer is printed
        ' instead.
        PrintStandardOffer =  Not PrintOffer1 AndAlso Not PrintOffer2 AndAlso Not PrintOffer3

        Call CloseForPrint()

    End Sub

    Private Sub ChkPIBandBI_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkPIBandBI.CheckedChanged
        ' The two PIB checkboxes exclude each other: checking one clears the other.
        If ChkPIBandBI.Checked = True Then ChkPIB.Checked = False
        EnablePrint()
    End Sub

    Private Sub ChkPIB_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkPIB.CheckedChanged
        If ChkPIB.Checked = True Then ChkPIBandBI.Checked = False
        EnablePrint()
    End Sub

    Private Sub chkCoverPage_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCoverPage.CheckedChanged
        EnablePrint()
    End Sub

    ''' <summary>
    ''' Acts only when PIB options are shown, overriding whatever EnableOKCmd set, and Print All
    ''' follows OK either way.
    ''' </summary>
    Private Sub EnablePrint()
        If ShowPIBOptions = True Then
            ' A full printout needs the cover page or a PIB choice; the short printout is always
            ' allowed. For example, full with all three unchecked disables OK, while switching to
            ' short enables it.
            cmdOK.Enabled = (optPrintType_0.Checked And (chkCoverPage.Checked Or ChkPIBandBI.Checked Or ChkPIB.Checked)) Or optPrintType_1.Checked
        End If
        cmdPrintAll.Enabled = cmdOK.Enabled
    End Sub

End Class
End Namespace
