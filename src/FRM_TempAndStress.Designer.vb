Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_TempAndStress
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim TreeListColumn1 As CommonTools.TreeListColumn = New CommonTools.TreeListColumn("COL_Sensore", "Sensore")
        Dim TreeListColumn2 As CommonTools.TreeListColumn = New CommonTools.TreeListColumn("COL_Valore", "Valore")
        Dim TreeListColumn3 As CommonTools.TreeListColumn = New CommonTools.TreeListColumn("COL_Massimo", "Massimo")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_TempAndStress))
        Me.LBL_Stress = New System.Windows.Forms.Label
        Me.SAV_Dialogo = New System.Windows.Forms.SaveFileDialog
        Me.BOX_Risultati = New System.Windows.Forms.GroupBox
        Me.LST_Stress = New System.Windows.Forms.ListView
        Me.COL_Vuota = New System.Windows.Forms.ColumnHeader
        Me.COL_Size = New System.Windows.Forms.ColumnHeader
        Me.COL_LDA = New System.Windows.Forms.ColumnHeader
        Me.COL_Time = New System.Windows.Forms.ColumnHeader
        Me.COL_GFlops = New System.Windows.Forms.ColumnHeader
        Me.TXT_CPUVCore = New System.Windows.Forms.TextBox
        Me.BOX_Stress = New System.Windows.Forms.GroupBox
        Me.CBX_HyperThreading = New System.Windows.Forms.CheckBox
        Me.TXT_NumeroThread = New System.Windows.Forms.TextBox
        Me.LBL_NumeroThread = New System.Windows.Forms.Label
        Me.BTN_StartStop = New System.Windows.Forms.Button
        Me.LBL_MB = New System.Windows.Forms.Label
        Me.TXT_Loop = New System.Windows.Forms.TextBox
        Me.LBL_Loop = New System.Windows.Forms.Label
        Me.LBL_RAM = New System.Windows.Forms.Label
        Me.TXT_RAM = New System.Windows.Forms.TextBox
        Me.BOX_Temp = New System.Windows.Forms.GroupBox
        Me.TLV_Temp = New CommonTools.TreeListView
        Me.LBL_CorePerCPU = New System.Windows.Forms.Label
        Me.TXT_CorePerCPU = New System.Windows.Forms.TextBox
        Me.LBL_PhysicalCPU = New System.Windows.Forms.Label
        Me.TXT_PhysicalCPU = New System.Windows.Forms.TextBox
        Me.LBL_VCore = New System.Windows.Forms.Label
        Me.LBL_CPUSpeed = New System.Windows.Forms.Label
        Me.TXT_CPUSpeed = New System.Windows.Forms.TextBox
        Me.TXT_CPUName = New System.Windows.Forms.TextBox
        Me.LBL_CPUName = New System.Windows.Forms.Label
        Me.MEN_MenuStrip = New System.Windows.Forms.MenuStrip
        Me.MEN_File = New System.Windows.Forms.ToolStripMenuItem
        Me.MEN_File_SalvaScreenshot = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MEN_File_Esci = New System.Windows.Forms.ToolStripMenuItem
        Me.MEN_Benchmark = New System.Windows.Forms.ToolStripMenuItem
        Me.MEN_Benchmark_PIGreco = New System.Windows.Forms.ToolStripMenuItem
        Me.MEN_Info = New System.Windows.Forms.ToolStripMenuItem
        Me.MEN_Licenze = New System.Windows.Forms.ToolStripMenuItem
        Me.MEN_Licenze_TempAndStress = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.MEN_Licenze_Linpack = New System.Windows.Forms.ToolStripMenuItem
        Me.MEN_Licenze_OpenHardwareMonitor = New System.Windows.Forms.ToolStripMenuItem
        Me.MEN_Licenze_TreeViewColumns = New System.Windows.Forms.ToolStripMenuItem
        Me.MEN_Licenze_ycruncher = New System.Windows.Forms.ToolStripMenuItem
        Me.MEN_FlagENG = New System.Windows.Forms.ToolStripMenuItem
        Me.MEN_FlagITA = New System.Windows.Forms.ToolStripMenuItem
        Me.LBL_TempoEsecuzioneStressTest = New System.Windows.Forms.Label
        Me.TMR_TempoTrascorsoStressTest = New System.Windows.Forms.Timer(Me.components)
        Me.TMR_AggiornamentoSensori = New System.Windows.Forms.Timer(Me.components)
        Me.BOX_Risultati.SuspendLayout()
        Me.BOX_Stress.SuspendLayout()
        Me.BOX_Temp.SuspendLayout()
        CType(Me.TLV_Temp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MEN_MenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'LBL_Stress
        '
        Me.LBL_Stress.Location = New System.Drawing.Point(-3, 156)
        Me.LBL_Stress.Name = "LBL_Stress"
        Me.LBL_Stress.Size = New System.Drawing.Size(100, 13)
        Me.LBL_Stress.TabIndex = 39
        Me.LBL_Stress.Text = "Stress test:"
        Me.LBL_Stress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SAV_Dialogo
        '
        Me.SAV_Dialogo.Filter = "Immagini PNG|*.png"
        '
        'BOX_Risultati
        '
        Me.BOX_Risultati.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BOX_Risultati.Controls.Add(Me.LST_Stress)
        Me.BOX_Risultati.Location = New System.Drawing.Point(12, 238)
        Me.BOX_Risultati.Name = "BOX_Risultati"
        Me.BOX_Risultati.Size = New System.Drawing.Size(424, 248)
        Me.BOX_Risultati.TabIndex = 38
        Me.BOX_Risultati.TabStop = False
        Me.BOX_Risultati.Text = "Risultati stress test:"
        '
        'LST_Stress
        '
        Me.LST_Stress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LST_Stress.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.COL_Vuota, Me.COL_Size, Me.COL_LDA, Me.COL_Time, Me.COL_GFlops})
        Me.LST_Stress.Cursor = System.Windows.Forms.Cursors.Default
        Me.LST_Stress.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LST_Stress.Location = New System.Drawing.Point(6, 19)
        Me.LST_Stress.Name = "LST_Stress"
        Me.LST_Stress.Size = New System.Drawing.Size(412, 223)
        Me.LST_Stress.TabIndex = 10
        Me.LST_Stress.TabStop = False
        Me.LST_Stress.UseCompatibleStateImageBehavior = False
        Me.LST_Stress.View = System.Windows.Forms.View.Details
        '
        'COL_Vuota
        '
        Me.COL_Vuota.Text = ""
        Me.COL_Vuota.Width = 0
        '
        'COL_Size
        '
        Me.COL_Size.Text = "Dimensione"
        Me.COL_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.COL_Size.Width = 100
        '
        'COL_LDA
        '
        Me.COL_LDA.Text = "LDA"
        Me.COL_LDA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.COL_LDA.Width = 100
        '
        'COL_Time
        '
        Me.COL_Time.Text = "Tempo (s)"
        Me.COL_Time.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.COL_Time.Width = 100
        '
        'COL_GFlops
        '
        Me.COL_GFlops.Text = "GFlops"
        Me.COL_GFlops.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.COL_GFlops.Width = 100
        '
        'TXT_CPUVCore
        '
        Me.TXT_CPUVCore.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_CPUVCore.Location = New System.Drawing.Point(103, 79)
        Me.TXT_CPUVCore.Name = "TXT_CPUVCore"
        Me.TXT_CPUVCore.ReadOnly = True
        Me.TXT_CPUVCore.Size = New System.Drawing.Size(333, 20)
        Me.TXT_CPUVCore.TabIndex = 28
        Me.TXT_CPUVCore.TabStop = False
        '
        'BOX_Stress
        '
        Me.BOX_Stress.Controls.Add(Me.CBX_HyperThreading)
        Me.BOX_Stress.Controls.Add(Me.TXT_NumeroThread)
        Me.BOX_Stress.Controls.Add(Me.LBL_NumeroThread)
        Me.BOX_Stress.Controls.Add(Me.BTN_StartStop)
        Me.BOX_Stress.Controls.Add(Me.LBL_MB)
        Me.BOX_Stress.Controls.Add(Me.TXT_Loop)
        Me.BOX_Stress.Controls.Add(Me.LBL_Loop)
        Me.BOX_Stress.Controls.Add(Me.LBL_RAM)
        Me.BOX_Stress.Controls.Add(Me.TXT_RAM)
        Me.BOX_Stress.Location = New System.Drawing.Point(103, 151)
        Me.BOX_Stress.Name = "BOX_Stress"
        Me.BOX_Stress.Size = New System.Drawing.Size(333, 81)
        Me.BOX_Stress.TabIndex = 36
        Me.BOX_Stress.TabStop = False
        '
        'CBX_HyperThreading
        '
        Me.CBX_HyperThreading.AutoSize = True
        Me.CBX_HyperThreading.Location = New System.Drawing.Point(190, 58)
        Me.CBX_HyperThreading.Name = "CBX_HyperThreading"
        Me.CBX_HyperThreading.Size = New System.Drawing.Size(135, 17)
        Me.CBX_HyperThreading.TabIndex = 12
        Me.CBX_HyperThreading.Text = "HT: raddoppia i thread!"
        Me.CBX_HyperThreading.UseVisualStyleBackColor = True
        '
        'TXT_NumeroThread
        '
        Me.TXT_NumeroThread.Location = New System.Drawing.Point(117, 56)
        Me.TXT_NumeroThread.Name = "TXT_NumeroThread"
        Me.TXT_NumeroThread.Size = New System.Drawing.Size(64, 20)
        Me.TXT_NumeroThread.TabIndex = 11
        Me.TXT_NumeroThread.Text = "automatico"
        '
        'LBL_NumeroThread
        '
        Me.LBL_NumeroThread.Location = New System.Drawing.Point(3, 59)
        Me.LBL_NumeroThread.Name = "LBL_NumeroThread"
        Me.LBL_NumeroThread.Size = New System.Drawing.Size(108, 13)
        Me.LBL_NumeroThread.TabIndex = 10
        Me.LBL_NumeroThread.Text = "Numero di thread:"
        Me.LBL_NumeroThread.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BTN_StartStop
        '
        Me.BTN_StartStop.Location = New System.Drawing.Point(219, 10)
        Me.BTN_StartStop.Name = "BTN_StartStop"
        Me.BTN_StartStop.Size = New System.Drawing.Size(108, 43)
        Me.BTN_StartStop.TabIndex = 9
        Me.BTN_StartStop.TabStop = False
        Me.BTN_StartStop.Text = "Stressa!"
        Me.BTN_StartStop.UseVisualStyleBackColor = True
        '
        'LBL_MB
        '
        Me.LBL_MB.Location = New System.Drawing.Point(187, 13)
        Me.LBL_MB.Name = "LBL_MB"
        Me.LBL_MB.Size = New System.Drawing.Size(23, 13)
        Me.LBL_MB.TabIndex = 2
        Me.LBL_MB.Text = "MB"
        '
        'TXT_Loop
        '
        Me.TXT_Loop.Location = New System.Drawing.Point(117, 33)
        Me.TXT_Loop.Name = "TXT_Loop"
        Me.TXT_Loop.Size = New System.Drawing.Size(64, 20)
        Me.TXT_Loop.TabIndex = 1
        '
        'LBL_Loop
        '
        Me.LBL_Loop.Location = New System.Drawing.Point(3, 36)
        Me.LBL_Loop.Name = "LBL_Loop"
        Me.LBL_Loop.Size = New System.Drawing.Size(108, 13)
        Me.LBL_Loop.TabIndex = 3
        Me.LBL_Loop.Text = "Numero di cicli:"
        Me.LBL_Loop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBL_RAM
        '
        Me.LBL_RAM.Location = New System.Drawing.Point(3, 13)
        Me.LBL_RAM.Name = "LBL_RAM"
        Me.LBL_RAM.Size = New System.Drawing.Size(108, 13)
        Me.LBL_RAM.TabIndex = 0
        Me.LBL_RAM.Text = "Memoria da utilizzare:"
        Me.LBL_RAM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TXT_RAM
        '
        Me.TXT_RAM.Location = New System.Drawing.Point(117, 10)
        Me.TXT_RAM.Name = "TXT_RAM"
        Me.TXT_RAM.Size = New System.Drawing.Size(64, 20)
        Me.TXT_RAM.TabIndex = 0
        '
        'BOX_Temp
        '
        Me.BOX_Temp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.BOX_Temp.Controls.Add(Me.TLV_Temp)
        Me.BOX_Temp.Location = New System.Drawing.Point(442, 27)
        Me.BOX_Temp.Name = "BOX_Temp"
        Me.BOX_Temp.Size = New System.Drawing.Size(312, 459)
        Me.BOX_Temp.TabIndex = 35
        Me.BOX_Temp.TabStop = False
        Me.BOX_Temp.Text = "Temperature:"
        '
        'TLV_Temp
        '
        Me.TLV_Temp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        TreeListColumn1.AutoSize = True
        TreeListColumn1.AutoSizeMinSize = 0
        TreeListColumn1.AutoSizeRatio = 137.0!
        TreeListColumn1.Width = 137
        TreeListColumn2.AutoSize = True
        TreeListColumn2.AutoSizeMinSize = 0
        TreeListColumn2.AutoSizeRatio = 92.0!
        TreeListColumn2.Width = 92
        TreeListColumn3.AutoSize = True
        TreeListColumn3.AutoSizeMinSize = 0
        TreeListColumn3.AutoSizeRatio = 92.0!
        TreeListColumn3.Width = 92
        Me.TLV_Temp.Columns.AddRange(New CommonTools.TreeListColumn() {TreeListColumn1, TreeListColumn2, TreeListColumn3})
        Me.TLV_Temp.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TLV_Temp.Images = Nothing
        Me.TLV_Temp.Location = New System.Drawing.Point(6, 19)
        Me.TLV_Temp.MultiSelect = False
        Me.TLV_Temp.Name = "TLV_Temp"
        Me.TLV_Temp.RowOptions.HeaderWidth = 0
        Me.TLV_Temp.Size = New System.Drawing.Size(300, 434)
        Me.TLV_Temp.TabIndex = 23
        Me.TLV_Temp.TabStop = False
        Me.TLV_Temp.ViewOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'LBL_CorePerCPU
        '
        Me.LBL_CorePerCPU.Location = New System.Drawing.Point(-3, 134)
        Me.LBL_CorePerCPU.Name = "LBL_CorePerCPU"
        Me.LBL_CorePerCPU.Size = New System.Drawing.Size(100, 13)
        Me.LBL_CorePerCPU.TabIndex = 34
        Me.LBL_CorePerCPU.Text = "Core in ogni CPU:"
        Me.LBL_CorePerCPU.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TXT_CorePerCPU
        '
        Me.TXT_CorePerCPU.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_CorePerCPU.Location = New System.Drawing.Point(103, 131)
        Me.TXT_CorePerCPU.Name = "TXT_CorePerCPU"
        Me.TXT_CorePerCPU.ReadOnly = True
        Me.TXT_CorePerCPU.Size = New System.Drawing.Size(333, 20)
        Me.TXT_CorePerCPU.TabIndex = 31
        Me.TXT_CorePerCPU.TabStop = False
        '
        'LBL_PhysicalCPU
        '
        Me.LBL_PhysicalCPU.Location = New System.Drawing.Point(6, 107)
        Me.LBL_PhysicalCPU.Name = "LBL_PhysicalCPU"
        Me.LBL_PhysicalCPU.Size = New System.Drawing.Size(91, 15)
        Me.LBL_PhysicalCPU.TabIndex = 33
        Me.LBL_PhysicalCPU.Text = "CPU fisiche:"
        Me.LBL_PhysicalCPU.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TXT_PhysicalCPU
        '
        Me.TXT_PhysicalCPU.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_PhysicalCPU.Location = New System.Drawing.Point(103, 105)
        Me.TXT_PhysicalCPU.Name = "TXT_PhysicalCPU"
        Me.TXT_PhysicalCPU.ReadOnly = True
        Me.TXT_PhysicalCPU.Size = New System.Drawing.Size(333, 20)
        Me.TXT_PhysicalCPU.TabIndex = 30
        Me.TXT_PhysicalCPU.TabStop = False
        '
        'LBL_VCore
        '
        Me.LBL_VCore.Location = New System.Drawing.Point(6, 82)
        Me.LBL_VCore.Name = "LBL_VCore"
        Me.LBL_VCore.Size = New System.Drawing.Size(91, 13)
        Me.LBL_VCore.TabIndex = 32
        Me.LBL_VCore.Text = "VCore CPU:"
        Me.LBL_VCore.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBL_CPUSpeed
        '
        Me.LBL_CPUSpeed.Location = New System.Drawing.Point(6, 56)
        Me.LBL_CPUSpeed.Name = "LBL_CPUSpeed"
        Me.LBL_CPUSpeed.Size = New System.Drawing.Size(91, 13)
        Me.LBL_CPUSpeed.TabIndex = 29
        Me.LBL_CPUSpeed.Text = "Velocità CPU:"
        Me.LBL_CPUSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TXT_CPUSpeed
        '
        Me.TXT_CPUSpeed.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_CPUSpeed.Location = New System.Drawing.Point(103, 53)
        Me.TXT_CPUSpeed.Name = "TXT_CPUSpeed"
        Me.TXT_CPUSpeed.ReadOnly = True
        Me.TXT_CPUSpeed.Size = New System.Drawing.Size(333, 20)
        Me.TXT_CPUSpeed.TabIndex = 26
        Me.TXT_CPUSpeed.TabStop = False
        '
        'TXT_CPUName
        '
        Me.TXT_CPUName.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_CPUName.Location = New System.Drawing.Point(103, 27)
        Me.TXT_CPUName.Name = "TXT_CPUName"
        Me.TXT_CPUName.ReadOnly = True
        Me.TXT_CPUName.Size = New System.Drawing.Size(333, 20)
        Me.TXT_CPUName.TabIndex = 25
        Me.TXT_CPUName.TabStop = False
        '
        'LBL_CPUName
        '
        Me.LBL_CPUName.Location = New System.Drawing.Point(6, 30)
        Me.LBL_CPUName.Name = "LBL_CPUName"
        Me.LBL_CPUName.Size = New System.Drawing.Size(91, 13)
        Me.LBL_CPUName.TabIndex = 27
        Me.LBL_CPUName.Text = "Nome CPU:"
        Me.LBL_CPUName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MEN_MenuStrip
        '
        Me.MEN_MenuStrip.BackColor = System.Drawing.SystemColors.Control
        Me.MEN_MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MEN_File, Me.MEN_Benchmark, Me.MEN_Info, Me.MEN_Licenze, Me.MEN_FlagENG, Me.MEN_FlagITA})
        Me.MEN_MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MEN_MenuStrip.Name = "MEN_MenuStrip"
        Me.MEN_MenuStrip.Size = New System.Drawing.Size(766, 24)
        Me.MEN_MenuStrip.TabIndex = 37
        Me.MEN_MenuStrip.Text = "MenuStrip1"
        '
        'MEN_File
        '
        Me.MEN_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MEN_File_SalvaScreenshot, Me.ToolStripSeparator1, Me.MEN_File_Esci})
        Me.MEN_File.Name = "MEN_File"
        Me.MEN_File.Size = New System.Drawing.Size(37, 20)
        Me.MEN_File.Text = "File"
        '
        'MEN_File_SalvaScreenshot
        '
        Me.MEN_File_SalvaScreenshot.Name = "MEN_File_SalvaScreenshot"
        Me.MEN_File_SalvaScreenshot.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.MEN_File_SalvaScreenshot.Size = New System.Drawing.Size(180, 22)
        Me.MEN_File_SalvaScreenshot.Text = "Salva screenshot"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(177, 6)
        '
        'MEN_File_Esci
        '
        Me.MEN_File_Esci.Name = "MEN_File_Esci"
        Me.MEN_File_Esci.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.MEN_File_Esci.Size = New System.Drawing.Size(180, 22)
        Me.MEN_File_Esci.Text = "Esci"
        '
        'MEN_Benchmark
        '
        Me.MEN_Benchmark.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MEN_Benchmark_PIGreco})
        Me.MEN_Benchmark.Name = "MEN_Benchmark"
        Me.MEN_Benchmark.Size = New System.Drawing.Size(79, 20)
        Me.MEN_Benchmark.Text = "Benchmark"
        '
        'MEN_Benchmark_PIGreco
        '
        Me.MEN_Benchmark_PIGreco.Name = "MEN_Benchmark_PIGreco"
        Me.MEN_Benchmark_PIGreco.Size = New System.Drawing.Size(137, 22)
        Me.MEN_Benchmark_PIGreco.Text = "PI Greco (π)"
        '
        'MEN_Info
        '
        Me.MEN_Info.Name = "MEN_Info"
        Me.MEN_Info.Size = New System.Drawing.Size(40, 20)
        Me.MEN_Info.Text = "Info"
        '
        'MEN_Licenze
        '
        Me.MEN_Licenze.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MEN_Licenze_TempAndStress, Me.ToolStripSeparator2, Me.MEN_Licenze_Linpack, Me.MEN_Licenze_OpenHardwareMonitor, Me.MEN_Licenze_TreeViewColumns, Me.MEN_Licenze_ycruncher})
        Me.MEN_Licenze.Name = "MEN_Licenze"
        Me.MEN_Licenze.Size = New System.Drawing.Size(58, 20)
        Me.MEN_Licenze.Text = "Licenze"
        '
        'MEN_Licenze_TempAndStress
        '
        Me.MEN_Licenze_TempAndStress.Name = "MEN_Licenze_TempAndStress"
        Me.MEN_Licenze_TempAndStress.Size = New System.Drawing.Size(203, 22)
        Me.MEN_Licenze_TempAndStress.Text = "Temp and Stress"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(200, 6)
        '
        'MEN_Licenze_Linpack
        '
        Me.MEN_Licenze_Linpack.Name = "MEN_Licenze_Linpack"
        Me.MEN_Licenze_Linpack.Size = New System.Drawing.Size(203, 22)
        Me.MEN_Licenze_Linpack.Text = "Linpack"
        '
        'MEN_Licenze_OpenHardwareMonitor
        '
        Me.MEN_Licenze_OpenHardwareMonitor.Name = "MEN_Licenze_OpenHardwareMonitor"
        Me.MEN_Licenze_OpenHardwareMonitor.Size = New System.Drawing.Size(203, 22)
        Me.MEN_Licenze_OpenHardwareMonitor.Text = "Open Hardware Monitor"
        '
        'MEN_Licenze_TreeViewColumns
        '
        Me.MEN_Licenze_TreeViewColumns.Name = "MEN_Licenze_TreeViewColumns"
        Me.MEN_Licenze_TreeViewColumns.Size = New System.Drawing.Size(203, 22)
        Me.MEN_Licenze_TreeViewColumns.Text = "TreeView with Columns"
        '
        'MEN_Licenze_ycruncher
        '
        Me.MEN_Licenze_ycruncher.Name = "MEN_Licenze_ycruncher"
        Me.MEN_Licenze_ycruncher.Size = New System.Drawing.Size(203, 22)
        Me.MEN_Licenze_ycruncher.Text = "y-cruncher"
        '
        'MEN_FlagENG
        '
        Me.MEN_FlagENG.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.MEN_FlagENG.Image = CType(resources.GetObject("MEN_FlagENG.Image"), System.Drawing.Image)
        Me.MEN_FlagENG.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.MEN_FlagENG.Name = "MEN_FlagENG"
        Me.MEN_FlagENG.Size = New System.Drawing.Size(28, 20)
        Me.MEN_FlagENG.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'MEN_FlagITA
        '
        Me.MEN_FlagITA.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.MEN_FlagITA.Image = CType(resources.GetObject("MEN_FlagITA.Image"), System.Drawing.Image)
        Me.MEN_FlagITA.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.MEN_FlagITA.Name = "MEN_FlagITA"
        Me.MEN_FlagITA.Size = New System.Drawing.Size(28, 20)
        Me.MEN_FlagITA.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'LBL_TempoEsecuzioneStressTest
        '
        Me.LBL_TempoEsecuzioneStressTest.Location = New System.Drawing.Point(-3, 187)
        Me.LBL_TempoEsecuzioneStressTest.Name = "LBL_TempoEsecuzioneStressTest"
        Me.LBL_TempoEsecuzioneStressTest.Size = New System.Drawing.Size(100, 13)
        Me.LBL_TempoEsecuzioneStressTest.TabIndex = 40
        Me.LBL_TempoEsecuzioneStressTest.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TMR_TempoTrascorsoStressTest
        '
        Me.TMR_TempoTrascorsoStressTest.Interval = 500
        '
        'TMR_AggiornamentoSensori
        '
        Me.TMR_AggiornamentoSensori.Interval = 1000
        '
        'FRM_TempAndStress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(766, 498)
        Me.Controls.Add(Me.LBL_TempoEsecuzioneStressTest)
        Me.Controls.Add(Me.LBL_Stress)
        Me.Controls.Add(Me.BOX_Risultati)
        Me.Controls.Add(Me.TXT_CPUVCore)
        Me.Controls.Add(Me.BOX_Stress)
        Me.Controls.Add(Me.BOX_Temp)
        Me.Controls.Add(Me.LBL_CorePerCPU)
        Me.Controls.Add(Me.TXT_CorePerCPU)
        Me.Controls.Add(Me.LBL_PhysicalCPU)
        Me.Controls.Add(Me.TXT_PhysicalCPU)
        Me.Controls.Add(Me.LBL_VCore)
        Me.Controls.Add(Me.LBL_CPUSpeed)
        Me.Controls.Add(Me.TXT_CPUSpeed)
        Me.Controls.Add(Me.TXT_CPUName)
        Me.Controls.Add(Me.LBL_CPUName)
        Me.Controls.Add(Me.MEN_MenuStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(782, 536)
        Me.Name = "FRM_TempAndStress"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Temp and Stress"
        Me.BOX_Risultati.ResumeLayout(False)
        Me.BOX_Stress.ResumeLayout(False)
        Me.BOX_Stress.PerformLayout()
        Me.BOX_Temp.ResumeLayout(False)
        CType(Me.TLV_Temp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MEN_MenuStrip.ResumeLayout(False)
        Me.MEN_MenuStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBL_Stress As System.Windows.Forms.Label
    Friend WithEvents SAV_Dialogo As System.Windows.Forms.SaveFileDialog
    Friend WithEvents BOX_Risultati As System.Windows.Forms.GroupBox
    Friend WithEvents LST_Stress As System.Windows.Forms.ListView
    Friend WithEvents COL_Vuota As System.Windows.Forms.ColumnHeader
    Friend WithEvents COL_Size As System.Windows.Forms.ColumnHeader
    Friend WithEvents COL_LDA As System.Windows.Forms.ColumnHeader
    Friend WithEvents COL_Time As System.Windows.Forms.ColumnHeader
    Friend WithEvents COL_GFlops As System.Windows.Forms.ColumnHeader
    Friend WithEvents TXT_CPUVCore As System.Windows.Forms.TextBox
    Friend WithEvents BOX_Stress As System.Windows.Forms.GroupBox
    Friend WithEvents BTN_StartStop As System.Windows.Forms.Button
    Friend WithEvents LBL_MB As System.Windows.Forms.Label
    Friend WithEvents TXT_Loop As System.Windows.Forms.TextBox
    Friend WithEvents LBL_Loop As System.Windows.Forms.Label
    Friend WithEvents LBL_RAM As System.Windows.Forms.Label
    Friend WithEvents TXT_RAM As System.Windows.Forms.TextBox
    Friend WithEvents BOX_Temp As System.Windows.Forms.GroupBox
    Friend WithEvents LBL_CorePerCPU As System.Windows.Forms.Label
    Friend WithEvents TXT_CorePerCPU As System.Windows.Forms.TextBox
    Friend WithEvents LBL_PhysicalCPU As System.Windows.Forms.Label
    Friend WithEvents TXT_PhysicalCPU As System.Windows.Forms.TextBox
    Friend WithEvents LBL_VCore As System.Windows.Forms.Label
    Friend WithEvents LBL_CPUSpeed As System.Windows.Forms.Label
    Friend WithEvents TXT_CPUSpeed As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CPUName As System.Windows.Forms.TextBox
    Friend WithEvents LBL_CPUName As System.Windows.Forms.Label
    Friend WithEvents MEN_MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents MEN_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MEN_File_SalvaScreenshot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MEN_File_Esci As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MEN_Benchmark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MEN_Benchmark_PIGreco As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MEN_Info As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MEN_Licenze As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MEN_Licenze_Linpack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MEN_Licenze_OpenHardwareMonitor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MEN_Licenze_TempAndStress As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MEN_Licenze_TreeViewColumns As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MEN_FlagENG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MEN_FlagITA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TLV_Temp As CommonTools.TreeListView
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MEN_Licenze_ycruncher As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CBX_HyperThreading As System.Windows.Forms.CheckBox
    Friend WithEvents TXT_NumeroThread As System.Windows.Forms.TextBox
    Friend WithEvents LBL_NumeroThread As System.Windows.Forms.Label
    Friend WithEvents LBL_TempoEsecuzioneStressTest As System.Windows.Forms.Label
    Friend WithEvents TMR_TempoTrascorsoStressTest As System.Windows.Forms.Timer
    Friend WithEvents TMR_AggiornamentoSensori As System.Windows.Forms.Timer
End Class
