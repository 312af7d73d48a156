Partial Friend Class MDIMain
	Inherits System.Windows.Forms.Form

	Private WithEvents mnuSettingsDash1 As System.Windows.Forms.ToolStripSeparator
	Private WithEvents TSSeparator6 As System.Windows.Forms.ToolStripSeparator
       Private WithEvents TSSeparator1 As System.Windows.Forms.ToolStripSeparator
       Private WithEvents TSSeparator2 As System.Windows.Forms.ToolStripSeparator
       Private WithEvents TSSeparator3 As System.Windows.Forms.ToolStripSeparator
       Private WithEvents TSSeparator4 As System.Windows.Forms.ToolStripSeparator
       Private WithEvents TSSeparator5 As System.Windows.Forms.ToolStripSeparator
       Private WithEvents TSSeparator7 As System.Windows.Forms.ToolStripSeparator
       Private WithEvents lblProduktAuswahl As System.Windows.Forms.Label
       Private WithEvents txtFrame As System.Windows.Forms.TextBox
       Private WithEvents lblProductSelected As Label
       Private WithEvents Panel As Panel
       Private WithEvents mnuRLK As ToolStripMenuItem
       Private WithEvents mnuRLO As ToolStripMenuItem
       Private WithEvents mnuBUS As ToolStripMenuItem
       Private WithEvents cmdTransferToOnline As ToolStripButton
       Private WithEvents TSSeparator8 As ToolStripSeparator
       Private WithEvents TSSeparator9 As ToolStripSeparator
       Private WithEvents _itmUnderwritingManualRLS_0 As System.Windows.Forms.ToolStripMenuItem
       Private WithEvents _itmUnderwritingManualBU_0 As System.Windows.Forms.ToolStripMenuItem
       Private WithEvents _itmHighlightsSub_9 As System.Windows.Forms.ToolStripMenuItem
       Private WithEvents _itmHighlightsSub_10 As System.Windows.Forms.ToolStripMenuItem
       Friend WithEvents _itmAllgemeinSub_3 As System.Windows.Forms.ToolStripMenuItem
       Friend WithEvents _itmAllgemeinSub_5 As System.Windows.Forms.ToolStripMenuItem
       Friend WithEvents _itmAllgemeinSub_7 As System.Windows.Forms.ToolStripMenuItem
       Friend WithEvents _itmFragebogenBerufSub_4 As System.Windows.Forms.ToolStripMenuItem
       Friend WithEvents _itmFragebogenBerufSub_6 As System.Windows.Forms.ToolStripMenuItem
       Friend WithEvents _itmFragebogenBerufSub_15 As System.Windows.Forms.ToolStripMenuItem
       Friend WithEvents _itmFragebogenBerufSub_17 As System.Windows.Forms.ToolStripMenuItem
       Friend WithEvents _itmFragebogenBerufSub_18 As System.Windows.Forms.ToolStripMenuItem
       Friend WithEvents _itmMedizinischeFragebogenSub_17 As System.Windows.Forms.ToolStripMenuItem
       Friend WithEvents _itmMedizinischeFragebogenSub_18 As System.Windows.Forms.ToolStripMenuItem
       Friend WithEvents _itmMedizinischeFragebogenSub_24 As System.Windows.Forms.ToolStripMenuItem
       Friend WithEvents _itmMedizinischeFragebogenSub_32 As System.Windows.Forms.ToolStripMenuItem
       Friend WithEvents _itmMedizinischeFragebogenSub_37 As System.Windows.Forms.ToolStripMenuItem
       Friend WithEvents _itmSportfragebogenSub_0 As System.Windows.Forms.ToolStripMenuItem
       Friend WithEvents _itmSportfragebogenSub_5 As System.Windows.Forms.ToolStripMenuItem
       Friend WithEvents _itmSportfragebogenSub_6 As System.Windows.Forms.ToolStripMenuItem
       Friend WithEvents _itmSportfragebogenSub_11 As System.Windows.Forms.ToolStripMenuItem
       Friend WithEvents _itmSportfragebogenSub_13 As System.Windows.Forms.ToolStripMenuItem
       Private WithEvents lblBusyGif As System.Windows.Forms.ToolStripLabel
       Friend WithEvents mnuLANSettings As System.Windows.Forms.ToolStripMenuItem
       Friend WithEvents mnuSKS As System.Windows.Forms.ToolStripMenuItem
       Friend WithEvents mnuBrokerCommissionVP78 As System.Windows.Forms.ToolStripMenuItem
       Friend WithEvents mnuBrokerCommissionDPLAP As ToolStripMenuItem
       Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
       Friend WithEvents InformationToolStripMenuItem As ToolStripMenuItem
       Private WithEvents _itmAnnahmerichtlinienGFP_0 As System.Windows.Forms.ToolStripMenuItem
       Private WithEvents _itmUnderwritingManualGENBusiness_0 As System.Windows.Forms.ToolStripMenuItem

   End Class
