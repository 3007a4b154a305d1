<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_PI
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_PI))
        Me.BTN_Bench = New System.Windows.Forms.Button
        Me.CMB_Thread = New System.Windows.Forms.ComboBox
        Me.LBL_Thread = New System.Windows.Forms.Label
        Me.CMB_Decimali = New System.Windows.Forms.ComboBox
        Me.LBL_Decimali = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'BTN_Bench
        '
        Me.BTN_Bench.Location = New System.Drawing.Point(8, 71)
        Me.BTN_Bench.Name = "BTN_Bench"
        Me.BTN_Bench.Size = New System.Drawing.Size(253, 23)
        Me.BTN_Bench.TabIndex = 9
        Me.BTN_Bench.Text = "Avvia il benchmark!"
        Me.BTN_Bench.UseVisualStyleBackColor = True
        '
        'CMB_Thread
        '
        Me.CMB_Thread.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_Thread.FormattingEnabled = True
        Me.CMB_Thread.Items.AddRange(New Object() {"Single-Threaded", "Multi-Threaded"})
        Me.CMB_Thread.Location = New System.Drawing.Point(110, 34)
        Me.CMB_Thread.Name = "CMB_Thread"
        Me.CMB_Thread.Size = New System.Drawing.Size(151, 21)
        Me.CMB_Thread.TabIndex = 8
        '
        'LBL_Thread
        '
        Me.LBL_Thread.Location = New System.Drawing.Point(5, 34)
        Me.LBL_Thread.Name = "LBL_Thread"
        Me.LBL_Thread.Size = New System.Drawing.Size(99, 18)
        Me.LBL_Thread.TabIndex = 7
        Me.LBL_Thread.Text = "Thread:"
        Me.LBL_Thread.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CMB_Decimali
        '
        Me.CMB_Decimali.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_Decimali.FormattingEnabled = True
        Me.CMB_Decimali.Items.AddRange(New Object() {"1 milione [27.6 MB]", "4 milioni [117 MB]", "16 milioni [173 MB]", "25 milioni [207 MB]", "50 milioni [316 MB]", "100 milioni [536 MB]"})
        Me.CMB_Decimali.Location = New System.Drawing.Point(110, 7)
        Me.CMB_Decimali.Name = "CMB_Decimali"
        Me.CMB_Decimali.Size = New System.Drawing.Size(151, 21)
        Me.CMB_Decimali.TabIndex = 6
        '
        'LBL_Decimali
        '
        Me.LBL_Decimali.Location = New System.Drawing.Point(-6, 10)
        Me.LBL_Decimali.Name = "LBL_Decimali"
        Me.LBL_Decimali.Size = New System.Drawing.Size(110, 13)
        Me.LBL_Decimali.TabIndex = 5
        Me.LBL_Decimali.Text = "Numero di decimali:"
        Me.LBL_Decimali.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FRM_PI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(273, 106)
        Me.Controls.Add(Me.BTN_Bench)
        Me.Controls.Add(Me.CMB_Thread)
        Me.Controls.Add(Me.LBL_Thread)
        Me.Controls.Add(Me.CMB_Decimali)
        Me.Controls.Add(Me.LBL_Decimali)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_PI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Benchmark - PI Greco"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BTN_Bench As System.Windows.Forms.Button
    Friend WithEvents CMB_Thread As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_Thread As System.Windows.Forms.Label
    Friend WithEvents CMB_Decimali As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_Decimali As System.Windows.Forms.Label
End Class
