<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.menu_1_Programm = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_1_Fenster = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_1_0 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem_1_Ende = New System.Windows.Forms.ToolStripMenuItem
        Me.menu_2_Hilfe = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_2_Hilfe = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_2_0 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem_2_Homepage = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_2_Support = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_2_1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem_2_Update = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_2_Info = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menu_1_Programm, Me.menu_2_Hilfe})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.Size = New System.Drawing.Size(212, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'menu_1_Programm
        '
        Me.menu_1_Programm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_1_Fenster, Me.ToolStripMenuItem_1_0, Me.ToolStripMenuItem_1_Ende})
        Me.menu_1_Programm.Name = "menu_1_Programm"
        Me.menu_1_Programm.Size = New System.Drawing.Size(36, 20)
        Me.menu_1_Programm.Text = "M1"
        '
        'ToolStripMenuItem_1_Fenster
        '
        Me.ToolStripMenuItem_1_Fenster.Name = "ToolStripMenuItem_1_Fenster"
        Me.ToolStripMenuItem_1_Fenster.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.ToolStripMenuItem_1_Fenster.Size = New System.Drawing.Size(119, 22)
        Me.ToolStripMenuItem_1_Fenster.Text = "M1.1"
        '
        'ToolStripMenuItem_1_0
        '
        Me.ToolStripMenuItem_1_0.Name = "ToolStripMenuItem_1_0"
        Me.ToolStripMenuItem_1_0.Size = New System.Drawing.Size(116, 6)
        '
        'ToolStripMenuItem_1_Ende
        '
        Me.ToolStripMenuItem_1_Ende.Name = "ToolStripMenuItem_1_Ende"
        Me.ToolStripMenuItem_1_Ende.Size = New System.Drawing.Size(119, 22)
        Me.ToolStripMenuItem_1_Ende.Text = "M1.2"
        '
        'menu_2_Hilfe
        '
        Me.menu_2_Hilfe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_2_Hilfe, Me.ToolStripMenuItem_2_0, Me.ToolStripMenuItem_2_Homepage, Me.ToolStripMenuItem_2_Support, Me.ToolStripMenuItem_2_1, Me.ToolStripMenuItem_2_Update, Me.ToolStripMenuItem_2_Info})
        Me.menu_2_Hilfe.Name = "menu_2_Hilfe"
        Me.menu_2_Hilfe.Size = New System.Drawing.Size(36, 20)
        Me.menu_2_Hilfe.Text = "M2"
        '
        'ToolStripMenuItem_2_Hilfe
        '
        Me.ToolStripMenuItem_2_Hilfe.Name = "ToolStripMenuItem_2_Hilfe"
        Me.ToolStripMenuItem_2_Hilfe.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.ToolStripMenuItem_2_Hilfe.Size = New System.Drawing.Size(125, 22)
        Me.ToolStripMenuItem_2_Hilfe.Text = "M2.1"
        '
        'ToolStripMenuItem_2_0
        '
        Me.ToolStripMenuItem_2_0.Name = "ToolStripMenuItem_2_0"
        Me.ToolStripMenuItem_2_0.Size = New System.Drawing.Size(122, 6)
        '
        'ToolStripMenuItem_2_Homepage
        '
        Me.ToolStripMenuItem_2_Homepage.Name = "ToolStripMenuItem_2_Homepage"
        Me.ToolStripMenuItem_2_Homepage.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.ToolStripMenuItem_2_Homepage.Size = New System.Drawing.Size(125, 22)
        Me.ToolStripMenuItem_2_Homepage.Text = "M2.2"
        '
        'ToolStripMenuItem_2_Support
        '
        Me.ToolStripMenuItem_2_Support.Name = "ToolStripMenuItem_2_Support"
        Me.ToolStripMenuItem_2_Support.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.ToolStripMenuItem_2_Support.Size = New System.Drawing.Size(125, 22)
        Me.ToolStripMenuItem_2_Support.Text = "M2.3"
        '
        'ToolStripMenuItem_2_1
        '
        Me.ToolStripMenuItem_2_1.Name = "ToolStripMenuItem_2_1"
        Me.ToolStripMenuItem_2_1.Size = New System.Drawing.Size(122, 6)
        '
        'ToolStripMenuItem_2_Update
        '
        Me.ToolStripMenuItem_2_Update.Name = "ToolStripMenuItem_2_Update"
        Me.ToolStripMenuItem_2_Update.Size = New System.Drawing.Size(125, 22)
        Me.ToolStripMenuItem_2_Update.Text = "M2.4"
        '
        'ToolStripMenuItem_2_Info
        '
        Me.ToolStripMenuItem_2_Info.Name = "ToolStripMenuItem_2_Info"
        Me.ToolStripMenuItem_2_Info.Size = New System.Drawing.Size(125, 22)
        Me.ToolStripMenuItem_2_Info.Text = "M2.5"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 272)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(212, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(210, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.TestToolStripMenuItem.Text = "test"
        '
        'ComboBox1
        '
        Me.ComboBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.iXText.My.MySettings.Default, "Maßstab", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"1", "2", "5", "10", "20", "25", "50", "100", "200", "250", "500"})
        Me.ComboBox1.Location = New System.Drawing.Point(60, 19)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(50, 21)
        Me.ComboBox1.TabIndex = 1
        Me.ComboBox1.Text = Global.iXText.My.MySettings.Default.Maßstab
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(38, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "1 :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBox2
        '
        Me.ComboBox2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.iXText.My.MySettings.Default, "Texthöhe", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"2", "2.5", "3", "3.5", "5", "7", "10", "15", "20"})
        Me.ComboBox2.Location = New System.Drawing.Point(60, 19)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(50, 21)
        Me.ComboBox2.TabIndex = 0
        Me.ComboBox2.Text = Global.iXText.My.MySettings.Default.Texthöhe
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 81)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 48)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "GroupBox2"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.ComboBox2)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 135)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 75)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "GroupBox3"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(60, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Label2"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 244)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(200, 22)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(6, 216)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(200, 22)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(6, 279)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(200, 10)
        Me.ProgressBar1.TabIndex = 7
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 48)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(137, 19)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(90, 17)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "RadioButton3"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(77, 19)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(90, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "RadioButton2"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(17, 19)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(90, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "RadioButton1"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(112, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Label3"
        '
        'Form1
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(212, 294)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", Global.iXText.My.MySettings.Default, "FensterPosition", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = Global.iXText.My.MySettings.Default.FensterPosition
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.TopMost = True
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents menu_1_Programm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_1_Fenster As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_1_0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_1_Ende As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menu_2_Hilfe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_2_Hilfe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_2_0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_2_Homepage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_2_Support As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_2_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_2_Update As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_2_Info As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
