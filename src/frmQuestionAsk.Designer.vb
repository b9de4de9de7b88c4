Option Strict On
Option Explicit On 
Partial Class frmQuestionAsk
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents optReponse1 As System.Windows.Forms.RadioButton
    Friend WithEvents optReponse2 As System.Windows.Forms.RadioButton
    Friend WithEvents optReponse3 As System.Windows.Forms.RadioButton
    Friend WithEvents lbltexte As System.Windows.Forms.Label
    Friend WithEvents optReponse4 As System.Windows.Forms.RadioButton
    Friend WithEvents optReponse5 As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lbltexte = New System.Windows.Forms.Label
        Me.optReponse1 = New System.Windows.Forms.RadioButton
        Me.optReponse2 = New System.Windows.Forms.RadioButton
        Me.optReponse3 = New System.Windows.Forms.RadioButton
        Me.cmdOk = New System.Windows.Forms.Button
        Me.optReponse4 = New System.Windows.Forms.RadioButton
        Me.optReponse5 = New System.Windows.Forms.RadioButton
        '
        'lbltexte
        '
        Me.lbltexte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbltexte.ForeColor = System.Drawing.Color.Blue
        Me.lbltexte.Location = New System.Drawing.Point(8, 8)
        Me.lbltexte.Size = New System.Drawing.Size(224, 96)
        Me.lbltexte.Text = "............."
        '
        'optReponse1
        '
        Me.optReponse1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.optReponse1.Location = New System.Drawing.Point(48, 104)
        Me.optReponse1.Size = New System.Drawing.Size(152, 20)
        Me.optReponse1.Text = "++"
        '
        'optReponse2
        '
        Me.optReponse2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.optReponse2.Location = New System.Drawing.Point(48, 128)
        Me.optReponse2.Size = New System.Drawing.Size(152, 20)
        Me.optReponse2.Text = "+"
        '
        'optReponse3
        '
        Me.optReponse3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.optReponse3.Location = New System.Drawing.Point(48, 152)
        Me.optReponse3.Size = New System.Drawing.Size(152, 20)
        '
        'cmdOk
        '
        Me.cmdOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.cmdOk.Location = New System.Drawing.Point(56, 232)
        Me.cmdOk.Size = New System.Drawing.Size(120, 24)
        Me.cmdOk.Text = "Valider"
        '
        'optReponse4
        '
        Me.optReponse4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.optReponse4.Location = New System.Drawing.Point(48, 176)
        Me.optReponse4.Size = New System.Drawing.Size(152, 20)
        Me.optReponse4.Text = "-"
        '
        'optReponse5
        '
        Me.optReponse5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.optReponse5.Location = New System.Drawing.Point(48, 200)
        Me.optReponse5.Size = New System.Drawing.Size(152, 20)
        Me.optReponse5.Text = "- -"
        '
        'frmQuestionAsk
        '
        Me.Controls.Add(Me.optReponse5)
        Me.Controls.Add(Me.optReponse4)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.optReponse3)
        Me.Controls.Add(Me.optReponse2)
        Me.Controls.Add(Me.optReponse1)
        Me.Controls.Add(Me.lbltexte)
        Me.Text = "Question"

    End Sub

End Class
