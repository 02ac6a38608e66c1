<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Sprachwahl
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.RbtnGerman = New System.Windows.Forms.RadioButton
        Me.RbtnEnglish = New System.Windows.Forms.RadioButton
        Me.BtnForward = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(60, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(406, 22)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Wählen Sie Ihre Sprache/Select your language:"
        '
        'RbtnGerman
        '
        Me.RbtnGerman.AutoSize = True
        Me.RbtnGerman.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbtnGerman.Location = New System.Drawing.Point(64, 101)
        Me.RbtnGerman.Name = "RbtnGerman"
        Me.RbtnGerman.Size = New System.Drawing.Size(166, 26)
        Me.RbtnGerman.TabIndex = 2
        Me.RbtnGerman.TabStop = True
        Me.RbtnGerman.Text = "Deutsch/German"
        Me.RbtnGerman.UseVisualStyleBackColor = True
        '
        'RbtnEnglish
        '
        Me.RbtnEnglish.AutoSize = True
        Me.RbtnEnglish.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbtnEnglish.Location = New System.Drawing.Point(64, 153)
        Me.RbtnEnglish.Name = "RbtnEnglish"
        Me.RbtnEnglish.Size = New System.Drawing.Size(164, 26)
        Me.RbtnEnglish.TabIndex = 3
        Me.RbtnEnglish.TabStop = True
        Me.RbtnEnglish.Text = "Englisch/English"
        Me.RbtnEnglish.UseVisualStyleBackColor = True
        '
        'BtnForward
        '
        Me.BtnForward.Enabled = False
        Me.BtnForward.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnForward.Location = New System.Drawing.Point(376, 199)
        Me.BtnForward.Name = "BtnForward"
        Me.BtnForward.Size = New System.Drawing.Size(118, 36)
        Me.BtnForward.TabIndex = 4
        Me.BtnForward.Text = " "
        Me.BtnForward.UseVisualStyleBackColor = True
        '
        'Sprachwahl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(527, 261)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnForward)
        Me.Controls.Add(Me.RbtnEnglish)
        Me.Controls.Add(Me.RbtnGerman)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Sprachwahl"
        Me.Text = "Sprachwahl/Language"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RbtnGerman As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnEnglish As System.Windows.Forms.RadioButton
    Friend WithEvents BtnForward As System.Windows.Forms.Button
End Class
