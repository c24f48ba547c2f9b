<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmEinstellungen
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
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbMandant = New System.Windows.Forms.ComboBox
        Me.cbAuftragsart = New System.Windows.Forms.ComboBox
        Me.btSpeichern = New System.Windows.Forms.Button
        Me.btSchliessen = New System.Windows.Forms.Button
        Me.lblBenutzer = New System.Windows.Forms.Label
        Me.cbLagerort = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnServereinstellungen = New System.Windows.Forms.Button
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(3, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 20)
        Me.Label2.Text = "Mandant:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(3, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(117, 20)
        Me.Label3.Text = "Auftragsart:"
        '
        'cbMandant
        '
        Me.cbMandant.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cbMandant.Location = New System.Drawing.Point(3, 31)
        Me.cbMandant.Name = "cbMandant"
        Me.cbMandant.Size = New System.Drawing.Size(234, 19)
        Me.cbMandant.TabIndex = 4
        '
        'cbAuftragsart
        '
        Me.cbAuftragsart.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cbAuftragsart.Location = New System.Drawing.Point(3, 76)
        Me.cbAuftragsart.Name = "cbAuftragsart"
        Me.cbAuftragsart.Size = New System.Drawing.Size(234, 19)
        Me.cbAuftragsart.TabIndex = 5
        '
        'btSpeichern
        '
        Me.btSpeichern.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btSpeichern.Location = New System.Drawing.Point(3, 247)
        Me.btSpeichern.Name = "btSpeichern"
        Me.btSpeichern.Size = New System.Drawing.Size(80, 18)
        Me.btSpeichern.TabIndex = 9
        Me.btSpeichern.Text = "Übernehmen"
        '
        'btSchliessen
        '
        Me.btSchliessen.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btSchliessen.Location = New System.Drawing.Point(167, 247)
        Me.btSchliessen.Name = "btSchliessen"
        Me.btSchliessen.Size = New System.Drawing.Size(70, 18)
        Me.btSchliessen.TabIndex = 13
        Me.btSchliessen.Text = "Abbrechen"
        '
        'lblBenutzer
        '
        Me.lblBenutzer.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblBenutzer.Location = New System.Drawing.Point(0, 0)
        Me.lblBenutzer.Name = "lblBenutzer"
        Me.lblBenutzer.Size = New System.Drawing.Size(240, 16)
        Me.lblBenutzer.Text = "Einstellungen"
        '
        'cbLagerort
        '
        Me.cbLagerort.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cbLagerort.Location = New System.Drawing.Point(3, 122)
        Me.cbLagerort.Name = "cbLagerort"
        Me.cbLagerort.Size = New System.Drawing.Size(234, 19)
        Me.cbLagerort.TabIndex = 19
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.Location = New System.Drawing.Point(3, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 20)
        Me.Label4.Text = "Lager:"
        '
        'btnServereinstellungen
        '
        Me.btnServereinstellungen.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnServereinstellungen.Location = New System.Drawing.Point(65, 223)
        Me.btnServereinstellungen.Name = "btnServereinstellungen"
        Me.btnServereinstellungen.Size = New System.Drawing.Size(117, 18)
        Me.btnServereinstellungen.TabIndex = 26
        Me.btnServereinstellungen.Text = "Servereinstellungen"
        '
        'fmEinstellungen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.btnServereinstellungen)
        Me.Controls.Add(Me.cbLagerort)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblBenutzer)
        Me.Controls.Add(Me.btSchliessen)
        Me.Controls.Add(Me.btSpeichern)
        Me.Controls.Add(Me.cbAuftragsart)
        Me.Controls.Add(Me.cbMandant)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "fmEinstellungen"
        Me.Text = "SYRINEX-Kommissionierungssystem"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbMandant As System.Windows.Forms.ComboBox
    Friend WithEvents cbAuftragsart As System.Windows.Forms.ComboBox
    Friend WithEvents btSpeichern As System.Windows.Forms.Button
    Friend WithEvents btSchliessen As System.Windows.Forms.Button
    Friend WithEvents lblBenutzer As System.Windows.Forms.Label
    Friend WithEvents cbLagerort As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnServereinstellungen As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
End Class
