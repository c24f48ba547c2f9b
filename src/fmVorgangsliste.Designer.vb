<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmVorgangsliste
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgVorgangsliste = New System.Windows.Forms.DataGrid
        Me.btnSchliessen = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnKommissionieren = New System.Windows.Forms.Button
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.SuspendLayout()
        '
        'dgVorgangsliste
        '
        Me.dgVorgangsliste.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgVorgangsliste.Location = New System.Drawing.Point(0, 18)
        Me.dgVorgangsliste.Name = "dgVorgangsliste"
        Me.dgVorgangsliste.RowHeadersVisible = False
        Me.dgVorgangsliste.Size = New System.Drawing.Size(240, 223)
        Me.dgVorgangsliste.TabIndex = 0
        '
        'btnSchliessen
        '
        Me.btnSchliessen.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btnSchliessen.Location = New System.Drawing.Point(167, 247)
        Me.btnSchliessen.Name = "btnSchliessen"
        Me.btnSchliessen.Size = New System.Drawing.Size(70, 18)
        Me.btnSchliessen.TabIndex = 23
        Me.btnSchliessen.Text = "&Abbrechen"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(240, 15)
        Me.Label1.Text = "offene Vorgänge"
        '
        'btnKommissionieren
        '
        Me.btnKommissionieren.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btnKommissionieren.Location = New System.Drawing.Point(3, 247)
        Me.btnKommissionieren.Name = "btnKommissionieren"
        Me.btnKommissionieren.Size = New System.Drawing.Size(110, 18)
        Me.btnKommissionieren.TabIndex = 24
        Me.btnKommissionieren.Text = "&Kommissionieren"
        '
        'fmVorgangsliste
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.btnKommissionieren)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSchliessen)
        Me.Controls.Add(Me.dgVorgangsliste)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "fmVorgangsliste"
        Me.Text = "SYRINEX-Kommissionierungssystem"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgVorgangsliste As System.Windows.Forms.DataGrid
    Friend WithEvents btnSchliessen As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnKommissionieren As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu

End Class
