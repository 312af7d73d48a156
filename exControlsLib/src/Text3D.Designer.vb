Partial Class [Text3D]
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TimerCtl = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Text3D
        '
        Me.Name = "Text3D"
        Me.Size = New System.Drawing.Size(136, 56)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TimerCtl As System.Windows.Forms.Timer

End Class
