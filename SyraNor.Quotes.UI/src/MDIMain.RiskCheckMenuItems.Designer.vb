Partial Friend Class MDIMain
    Inherits System.Windows.Forms.Form

    Private WithEvents _itmRisikoprufungSub_0 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmFragebogenBerufSub_1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmFragebogenBerufSub_3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmFragebogenBerufSub_5 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmFragebogenBerufSub_8 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmFragebogenBerufSub_11 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmFragebogenBerufSub_13 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmFragebogenBerufSub_19 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmRisikoprufungSub_1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_4 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_5 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_6 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_7 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_10 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_11 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_12 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_13 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_14 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_16 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_19 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_21 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_22 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_23 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_25 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_26 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_28 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_30 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_31 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_33 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_34 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_35 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_36 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_38 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_39 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_40 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_41 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmMedizinischeFragebogenSub_42 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmRisikoprufungSub_2 As System.Windows.Forms.ToolStripMenuItem
End Class
