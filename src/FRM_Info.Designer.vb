<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Info
    Inherits System.Windows.Forms.Form

    'Form sostituisce il metodo Dispose per pulire l'elenco dei componenti.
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Info))
        Me.LBL_ycruncher = New System.Windows.Forms.LinkLabel()
        Me.LBL_Icone = New System.Windows.Forms.LinkLabel()
        Me.LBL_TreeListView = New System.Windows.Forms.LinkLabel()
        Me.LBL_EMail = New System.Windows.Forms.LinkLabel()
        Me.TXT_EMail = New System.Windows.Forms.TextBox()
        Me.LBL_Attenzione = New System.Windows.Forms.LinkLabel()
        Me.LBL_Tester = New System.Windows.Forms.LinkLabel()
        Me.LBL_LinX = New System.Windows.Forms.LinkLabel()
        Me.LBL_OHM = New System.Windows.Forms.LinkLabel()
        Me.LBL_Autore = New System.Windows.Forms.LinkLabel()
        Me.LBL_Linpack = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'LBL_ycruncher
        '
        Me.LBL_ycruncher.AutoSize = True
        Me.LBL_ycruncher.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_ycruncher.LinkArea = New System.Windows.Forms.LinkArea(10, 10)
        Me.LBL_ycruncher.Location = New System.Drawing.Point(12, 133)
        Me.LBL_ycruncher.Name = "LBL_ycruncher"
        Me.LBL_ycruncher.Size = New System.Drawing.Size(223, 30)
        Me.LBL_ycruncher.TabIndex = 29
        Me.LBL_ycruncher.TabStop = True
        Me.LBL_ycruncher.Text = "Utilizza: y-cruncher 0.5.5 Build 9180 (fix 2)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Copyright © Alexander J." & _
            " Yee"
        Me.LBL_ycruncher.UseCompatibleTextRendering = True
        '
        'LBL_Icone
        '
        Me.LBL_Icone.AutoSize = True
        Me.LBL_Icone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_Icone.LinkArea = New System.Windows.Forms.LinkArea(21, 17)
        Me.LBL_Icone.Location = New System.Drawing.Point(12, 193)
        Me.LBL_Icone.Name = "LBL_Icone"
        Me.LBL_Icone.Size = New System.Drawing.Size(218, 17)
        Me.LBL_Icone.TabIndex = 28
        Me.LBL_Icone.TabStop = True
        Me.LBL_Icone.Text = "Alcune icone sono di Yusuke Kamiyamane"
        Me.LBL_Icone.UseCompatibleTextRendering = True
        '
        'LBL_TreeListView
        '
        Me.LBL_TreeListView.AutoSize = True
        Me.LBL_TreeListView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_TreeListView.LinkArea = New System.Windows.Forms.LinkArea(10, 21)
        Me.LBL_TreeListView.Location = New System.Drawing.Point(12, 103)
        Me.LBL_TreeListView.Name = "LBL_TreeListView"
        Me.LBL_TreeListView.Size = New System.Drawing.Size(172, 30)
        Me.LBL_TreeListView.TabIndex = 27
        Me.LBL_TreeListView.TabStop = True
        Me.LBL_TreeListView.Text = "Utilizza: TreeView with Columns" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Copyright © Jesper Kristiansen"
        Me.LBL_TreeListView.UseCompatibleTextRendering = True
        '
        'LBL_EMail
        '
        Me.LBL_EMail.AutoSize = True
        Me.LBL_EMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_EMail.LinkArea = New System.Windows.Forms.LinkArea(1, 0)
        Me.LBL_EMail.Location = New System.Drawing.Point(12, 26)
        Me.LBL_EMail.Name = "LBL_EMail"
        Me.LBL_EMail.Size = New System.Drawing.Size(40, 17)
        Me.LBL_EMail.TabIndex = 26
        Me.LBL_EMail.Text = "E-Mail:"
        Me.LBL_EMail.UseCompatibleTextRendering = True
        '
        'TXT_EMail
        '
        Me.TXT_EMail.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_EMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_EMail.Location = New System.Drawing.Point(58, 23)
        Me.TXT_EMail.Name = "TXT_EMail"
        Me.TXT_EMail.ReadOnly = True
        Me.TXT_EMail.Size = New System.Drawing.Size(146, 20)
        Me.TXT_EMail.TabIndex = 25
        Me.TXT_EMail.Text = "autore@mail.example"
        '
        'LBL_Attenzione
        '
        Me.LBL_Attenzione.AutoSize = True
        Me.LBL_Attenzione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_Attenzione.LinkArea = New System.Windows.Forms.LinkArea(1, 0)
        Me.LBL_Attenzione.Location = New System.Drawing.Point(12, 257)
        Me.LBL_Attenzione.Name = "LBL_Attenzione"
        Me.LBL_Attenzione.Size = New System.Drawing.Size(278, 67)
        Me.LBL_Attenzione.TabIndex = 22
        Me.LBL_Attenzione.Text = resources.GetString("LBL_Attenzione.Text")
        Me.LBL_Attenzione.UseCompatibleTextRendering = True
        '
        'LBL_Tester
        '
        Me.LBL_Tester.AutoSize = True
        Me.LBL_Tester.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_Tester.LinkArea = New System.Windows.Forms.LinkArea(1, 0)
        Me.LBL_Tester.Location = New System.Drawing.Point(12, 210)
        Me.LBL_Tester.Name = "LBL_Tester"
        Me.LBL_Tester.Size = New System.Drawing.Size(253, 30)
        Me.LBL_Tester.TabIndex = 21
        Me.LBL_Tester.Text = "Beta Tester: Luca Bianchi (a.k.a. Lucky) e" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Paolo Verdi"
        Me.LBL_Tester.UseCompatibleTextRendering = True
        '
        'LBL_LinX
        '
        Me.LBL_LinX.AutoSize = True
        Me.LBL_LinX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_LinX.LinkArea = New System.Windows.Forms.LinkArea(48, 4)
        Me.LBL_LinX.Location = New System.Drawing.Point(12, 163)
        Me.LBL_LinX.Name = "LBL_LinX"
        Me.LBL_LinX.Size = New System.Drawing.Size(203, 30)
        Me.LBL_LinX.TabIndex = 20
        Me.LBL_LinX.TabStop = True
        Me.LBL_LinX.Text = "Un grazie speciale a Alexander Gusev" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Autore di LinX"
        Me.LBL_LinX.UseCompatibleTextRendering = True
        '
        'LBL_OHM
        '
        Me.LBL_OHM.AutoSize = True
        Me.LBL_OHM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_OHM.LinkArea = New System.Windows.Forms.LinkArea(10, 21)
        Me.LBL_OHM.Location = New System.Drawing.Point(12, 73)
        Me.LBL_OHM.Name = "LBL_OHM"
        Me.LBL_OHM.Size = New System.Drawing.Size(228, 30)
        Me.LBL_OHM.TabIndex = 19
        Me.LBL_OHM.TabStop = True
        Me.LBL_OHM.Text = "Utilizza: Open Hardware Monitor 0.5.1 Beta" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Copyright © Michael Möller"
        Me.LBL_OHM.UseCompatibleTextRendering = True
        '
        'LBL_Autore
        '
        Me.LBL_Autore.AutoSize = True
        Me.LBL_Autore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_Autore.LinkArea = New System.Windows.Forms.LinkArea(1, 0)
        Me.LBL_Autore.Location = New System.Drawing.Point(12, 9)
        Me.LBL_Autore.Name = "LBL_Autore"
        Me.LBL_Autore.Size = New System.Drawing.Size(199, 17)
        Me.LBL_Autore.TabIndex = 18
        Me.LBL_Autore.Text = "Autore: Marco Rossi, a.k.a. mrdev"
        Me.LBL_Autore.UseCompatibleTextRendering = True
        '
        'LBL_Linpack
        '
        Me.LBL_Linpack.AutoSize = True
        Me.LBL_Linpack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_Linpack.LinkArea = New System.Windows.Forms.LinkArea(44, 7)
        Me.LBL_Linpack.Location = New System.Drawing.Point(12, 43)
        Me.LBL_Linpack.Name = "LBL_Linpack"
        Me.LBL_Linpack.Size = New System.Drawing.Size(259, 30)
        Me.LBL_Linpack.TabIndex = 16
        Me.LBL_Linpack.TabStop = True
        Me.LBL_Linpack.Text = "Utilizza: Intel® Math Kernel Library 10.2 - Linpack" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Copyright © Intel® Corpo" & _
            "ration"
        Me.LBL_Linpack.UseCompatibleTextRendering = True
        '
        'FRM_Info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(294, 325)
        Me.Controls.Add(Me.LBL_ycruncher)
        Me.Controls.Add(Me.LBL_Icone)
        Me.Controls.Add(Me.LBL_TreeListView)
        Me.Controls.Add(Me.LBL_EMail)
        Me.Controls.Add(Me.TXT_EMail)
        Me.Controls.Add(Me.LBL_Attenzione)
        Me.Controls.Add(Me.LBL_Tester)
        Me.Controls.Add(Me.LBL_LinX)
        Me.Controls.Add(Me.LBL_OHM)
        Me.Controls.Add(Me.LBL_Autore)
        Me.Controls.Add(Me.LBL_Linpack)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FRM_Info"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Info"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBL_ycruncher As System.Windows.Forms.LinkLabel
    Friend WithEvents LBL_Icone As System.Windows.Forms.LinkLabel
    Friend WithEvents LBL_TreeListView As System.Windows.Forms.LinkLabel
    Friend WithEvents LBL_EMail As System.Windows.Forms.LinkLabel
    Friend WithEvents TXT_EMail As System.Windows.Forms.TextBox
    Friend WithEvents LBL_Attenzione As System.Windows.Forms.LinkLabel
    Friend WithEvents LBL_Tester As System.Windows.Forms.LinkLabel
    Friend WithEvents LBL_LinX As System.Windows.Forms.LinkLabel
    Friend WithEvents LBL_OHM As System.Windows.Forms.LinkLabel
    Friend WithEvents LBL_Autore As System.Windows.Forms.LinkLabel
    Friend WithEvents LBL_Linpack As System.Windows.Forms.LinkLabel
End Class
