Partial Class frmLangues
    Inherits System.Windows.Forms.Form
    Friend WithEvents lstLangues As System.Windows.Forms.ListBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button

    'La méthode substituée Dispose du formulaire pour nettoyer la liste des composants.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lstLangues = New System.Windows.Forms.ListBox
        Me.cmdOk = New System.Windows.Forms.Button
        '
        'lstLangues
        '
        Me.lstLangues.Location = New System.Drawing.Point(48, 16)
        Me.lstLangues.Size = New System.Drawing.Size(136, 184)
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(80, 216)
        Me.cmdOk.Size = New System.Drawing.Size(72, 24)
        Me.cmdOk.Text = "Ok"
        '
        'frmLangues
        '
        Me.ClientSize = New System.Drawing.Size(240, 256)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.lstLangues)
        Me.Text = "Meeting 360"

    End Sub

End Class
