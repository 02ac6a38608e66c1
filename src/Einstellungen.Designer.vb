<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Einstellungen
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
        Me.components = New System.ComponentModel.Container()
        Me.CckBHintergrund = New System.Windows.Forms.CheckBox()
        Me.CckBZifferblatt = New System.Windows.Forms.CheckBox()
        Me.CckBUhrrand = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CkBFarbverlauf = New System.Windows.Forms.CheckBox()
        Me.TmrHintergrund1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LabelFarbwechselHidden = New System.Windows.Forms.Label()
        Me.TmrHintergrund2 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBoxAutostart = New System.Windows.Forms.GroupBox()
        Me.ChbxAutostart = New System.Windows.Forms.CheckBox()
        Me.GroupBoxWidmung = New System.Windows.Forms.GroupBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBoxAutostart.SuspendLayout()
        Me.SuspendLayout()
        '
        'CckBHintergrund
        '
        Me.CckBHintergrund.AutoSize = True
        Me.CckBHintergrund.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CckBHintergrund.Location = New System.Drawing.Point(31, 17)
        Me.CckBHintergrund.Name = "CckBHintergrund"
        Me.CckBHintergrund.Size = New System.Drawing.Size(138, 28)
        Me.CckBHintergrund.TabIndex = 4
        Me.CckBHintergrund.Text = "Hintergrund"
        Me.CckBHintergrund.UseVisualStyleBackColor = True
        '
        'CckBZifferblatt
        '
        Me.CckBZifferblatt.AutoSize = True
        Me.CckBZifferblatt.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CckBZifferblatt.Location = New System.Drawing.Point(31, 50)
        Me.CckBZifferblatt.Name = "CckBZifferblatt"
        Me.CckBZifferblatt.Size = New System.Drawing.Size(120, 28)
        Me.CckBZifferblatt.TabIndex = 5
        Me.CckBZifferblatt.Text = "Zifferblatt"
        Me.CckBZifferblatt.UseVisualStyleBackColor = True
        '
        'CckBUhrrand
        '
        Me.CckBUhrrand.AutoSize = True
        Me.CckBUhrrand.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CckBUhrrand.Location = New System.Drawing.Point(31, 90)
        Me.CckBUhrrand.Name = "CckBUhrrand"
        Me.CckBUhrrand.Size = New System.Drawing.Size(104, 28)
        Me.CckBUhrrand.TabIndex = 6
        Me.CckBUhrrand.Text = "Uhrrand"
        Me.CckBUhrrand.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CckBZifferblatt)
        Me.GroupBox1.Controls.Add(Me.CckBUhrrand)
        Me.GroupBox1.Controls.Add(Me.CckBHintergrund)
        Me.GroupBox1.Location = New System.Drawing.Point(42, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 125)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Welche Farbe wollen Sie ändern"
        '
        'CkBFarbverlauf
        '
        Me.CkBFarbverlauf.AutoSize = True
        Me.CkBFarbverlauf.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkBFarbverlauf.Location = New System.Drawing.Point(31, 14)
        Me.CkBFarbverlauf.Name = "CkBFarbverlauf"
        Me.CkBFarbverlauf.Size = New System.Drawing.Size(34, 28)
        Me.CkBFarbverlauf.TabIndex = 8
        Me.CkBFarbverlauf.Text = " "
        Me.CkBFarbverlauf.UseVisualStyleBackColor = True
        '
        'TmrHintergrund1
        '
        Me.TmrHintergrund1.Interval = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LabelFarbwechselHidden)
        Me.GroupBox2.Controls.Add(Me.CkBFarbverlauf)
        Me.GroupBox2.Location = New System.Drawing.Point(42, 144)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 45)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Autom. Farbwechsel für Hintergrund"
        '
        'LabelFarbwechselHidden
        '
        Me.LabelFarbwechselHidden.Location = New System.Drawing.Point(157, 16)
        Me.LabelFarbwechselHidden.Name = "LabelFarbwechselHidden"
        Me.LabelFarbwechselHidden.Size = New System.Drawing.Size(37, 26)
        Me.LabelFarbwechselHidden.TabIndex = 9
        Me.LabelFarbwechselHidden.Text = " "
        '
        'TmrHintergrund2
        '
        Me.TmrHintergrund2.Interval = 200
        '
        'GroupBoxAutostart
        '
        Me.GroupBoxAutostart.Controls.Add(Me.ChbxAutostart)
        Me.GroupBoxAutostart.Location = New System.Drawing.Point(42, 196)
        Me.GroupBoxAutostart.Name = "GroupBoxAutostart"
        Me.GroupBoxAutostart.Size = New System.Drawing.Size(200, 45)
        Me.GroupBoxAutostart.TabIndex = 10
        Me.GroupBoxAutostart.TabStop = False
        Me.GroupBoxAutostart.Text = "Autostart"
        '
        'ChbxAutostart
        '
        Me.ChbxAutostart.AutoSize = True
        Me.ChbxAutostart.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChbxAutostart.Location = New System.Drawing.Point(31, 13)
        Me.ChbxAutostart.Name = "ChbxAutostart"
        Me.ChbxAutostart.Size = New System.Drawing.Size(34, 28)
        Me.ChbxAutostart.TabIndex = 9
        Me.ChbxAutostart.Text = " "
        Me.ChbxAutostart.UseVisualStyleBackColor = True
        '
        'GroupBoxWidmung
        '
        Me.GroupBoxWidmung.Location = New System.Drawing.Point(42, 248)
        Me.GroupBoxWidmung.Name = "GroupBoxWidmung"
        Me.GroupBoxWidmung.Size = New System.Drawing.Size(200, 32)
        Me.GroupBoxWidmung.TabIndex = 11
        Me.GroupBoxWidmung.TabStop = False
        Me.GroupBoxWidmung.Text = " Widmung"
        Me.ToolTip1.SetToolTip(Me.GroupBoxWidmung, "Das Projekt ""AnalogUhr"" ist meiner Tochter Mara gewidmet!")
        Me.ToolTip1.IsBalloon = True
        '
        'Einstellungen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 300)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBoxWidmung)
        Me.Controls.Add(Me.GroupBoxAutostart)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Einstellungen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Einstellungen"
        Me.ToolTip1.SetToolTip(Me, "Klicken Sie zum Schliessen auf ""Aus""")
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBoxAutostart.ResumeLayout(False)
        Me.GroupBoxAutostart.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CckBHintergrund As System.Windows.Forms.CheckBox
    Friend WithEvents CckBZifferblatt As System.Windows.Forms.CheckBox
    Friend WithEvents CckBUhrrand As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CkBFarbverlauf As System.Windows.Forms.CheckBox
    Friend WithEvents TmrHintergrund1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TmrHintergrund2 As System.Windows.Forms.Timer
    Friend WithEvents LabelFarbwechselHidden As System.Windows.Forms.Label
    Friend WithEvents GroupBoxAutostart As System.Windows.Forms.GroupBox
    Friend WithEvents ChbxAutostart As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxWidmung As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
