<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmStart
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btBearbStart = New System.Windows.Forms.Button
        Me.btBeenden = New System.Windows.Forms.Button
        Me.txtVorgangsnummer = New System.Windows.Forms.TextBox
        Me.btEinstellungen = New System.Windows.Forms.Button
        Me.btBearbUebertragen = New System.Windows.Forms.Button
        Me.tmTimer = New System.Windows.Forms.Timer
        Me.btAnmelden = New System.Windows.Forms.Button
        Me.lblBenutzer = New System.Windows.Forms.Label
        Me.btServereinstellungen = New System.Windows.Forms.Button
        Me.btnVorgangsliste = New System.Windows.Forms.Button
        Me.lblTestversion = New System.Windows.Forms.Label
        Me.lblCounter = New System.Windows.Forms.Label
        Me.tmTimer2 = New System.Windows.Forms.Timer
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.SuspendLayout()
        '
        'btBearbStart
        '
        Me.btBearbStart.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btBearbStart.Location = New System.Drawing.Point(3, 44)
        Me.btBearbStart.Name = "btBearbStart"
        Me.btBearbStart.Size = New System.Drawing.Size(100, 18)
        Me.btBearbStart.TabIndex = 0
        Me.btBearbStart.Text = "Kommissionieren"
        '
        'btBeenden
        '
        Me.btBeenden.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btBeenden.Location = New System.Drawing.Point(157, 247)
        Me.btBeenden.Name = "btBeenden"
        Me.btBeenden.Size = New System.Drawing.Size(80, 18)
        Me.btBeenden.TabIndex = 4
        Me.btBeenden.Text = "Beenden"
        '
        'txtVorgangsnummer
        '
        Me.txtVorgangsnummer.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtVorgangsnummer.Location = New System.Drawing.Point(3, 19)
        Me.txtVorgangsnummer.Name = "txtVorgangsnummer"
        Me.txtVorgangsnummer.Size = New System.Drawing.Size(100, 19)
        Me.txtVorgangsnummer.TabIndex = 5
        Me.txtVorgangsnummer.Text = " Vorgangsnummer"
        '
        'btEinstellungen
        '
        Me.btEinstellungen.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btEinstellungen.Location = New System.Drawing.Point(3, 247)
        Me.btEinstellungen.Name = "btEinstellungen"
        Me.btEinstellungen.Size = New System.Drawing.Size(80, 18)
        Me.btEinstellungen.TabIndex = 7
        Me.btEinstellungen.Text = "Einstellungen"
        '
        'btBearbUebertragen
        '
        Me.btBearbUebertragen.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btBearbUebertragen.Location = New System.Drawing.Point(3, 223)
        Me.btBearbUebertragen.Name = "btBearbUebertragen"
        Me.btBearbUebertragen.Size = New System.Drawing.Size(80, 18)
        Me.btBearbUebertragen.TabIndex = 9
        Me.btBearbUebertragen.Text = "Abgleichen"
        '
        'btAnmelden
        '
        Me.btAnmelden.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btAnmelden.Location = New System.Drawing.Point(157, 223)
        Me.btAnmelden.Name = "btAnmelden"
        Me.btAnmelden.Size = New System.Drawing.Size(80, 18)
        Me.btAnmelden.TabIndex = 11
        Me.btAnmelden.Text = "Anmelden"
        '
        'lblBenutzer
        '
        Me.lblBenutzer.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblBenutzer.Location = New System.Drawing.Point(0, 0)
        Me.lblBenutzer.Name = "lblBenutzer"
        Me.lblBenutzer.Size = New System.Drawing.Size(240, 16)
        Me.lblBenutzer.Text = "Nicht angemeldet!"
        '
        'btServereinstellungen
        '
        Me.btServereinstellungen.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btServereinstellungen.Location = New System.Drawing.Point(46, 199)
        Me.btServereinstellungen.Name = "btServereinstellungen"
        Me.btServereinstellungen.Size = New System.Drawing.Size(150, 18)
        Me.btServereinstellungen.TabIndex = 13
        Me.btServereinstellungen.Visible = False
        '
        'btnVorgangsliste
        '
        Me.btnVorgangsliste.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnVorgangsliste.Location = New System.Drawing.Point(137, 44)
        Me.btnVorgangsliste.Name = "btnVorgangsliste"
        Me.btnVorgangsliste.Size = New System.Drawing.Size(100, 18)
        Me.btnVorgangsliste.TabIndex = 15
        Me.btnVorgangsliste.Text = "Vorgangsliste"
        '
        'lblTestversion
        '
        Me.lblTestversion.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular)
        Me.lblTestversion.ForeColor = System.Drawing.Color.Red
        Me.lblTestversion.Location = New System.Drawing.Point(3, 90)
        Me.lblTestversion.Name = "lblTestversion"
        Me.lblTestversion.Size = New System.Drawing.Size(234, 31)
        Me.lblTestversion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblTestversion.Visible = False
        '
        'lblCounter
        '
        Me.lblCounter.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular)
        Me.lblCounter.ForeColor = System.Drawing.Color.Red
        Me.lblCounter.Location = New System.Drawing.Point(3, 115)
        Me.lblCounter.Name = "lblCounter"
        Me.lblCounter.Size = New System.Drawing.Size(234, 31)
        Me.lblCounter.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblCounter.Visible = False
        '
        'tmTimer2
        '
        Me.tmTimer2.Interval = 1000
        '
        'fmStart
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.lblCounter)
        Me.Controls.Add(Me.lblTestversion)
        Me.Controls.Add(Me.btnVorgangsliste)
        Me.Controls.Add(Me.btServereinstellungen)
        Me.Controls.Add(Me.btAnmelden)
        Me.Controls.Add(Me.lblBenutzer)
        Me.Controls.Add(Me.btBearbUebertragen)
        Me.Controls.Add(Me.btEinstellungen)
        Me.Controls.Add(Me.txtVorgangsnummer)
        Me.Controls.Add(Me.btBeenden)
        Me.Controls.Add(Me.btBearbStart)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "fmStart"
        Me.Text = "SYRINEX-Kommissionierungssystem"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btBearbStart As System.Windows.Forms.Button
    Friend WithEvents btBeenden As System.Windows.Forms.Button
    Friend WithEvents txtVorgangsnummer As System.Windows.Forms.TextBox
    Friend WithEvents btEinstellungen As System.Windows.Forms.Button
    Friend WithEvents btBearbUebertragen As System.Windows.Forms.Button
    Friend WithEvents tmTimer As System.Windows.Forms.Timer
    Friend WithEvents btAnmelden As System.Windows.Forms.Button
    Friend WithEvents lblBenutzer As System.Windows.Forms.Label
    Friend WithEvents btServereinstellungen As System.Windows.Forms.Button
    Friend WithEvents btnVorgangsliste As System.Windows.Forms.Button
    Friend WithEvents lblTestversion As System.Windows.Forms.Label
    Friend WithEvents lblCounter As System.Windows.Forms.Label
    Friend WithEvents tmTimer2 As System.Windows.Forms.Timer
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu

End Class
