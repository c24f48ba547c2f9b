<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class fmPositionen
    Inherits System.Windows.Forms.Form

    'Die Form überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblZeit = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.tmTimer = New System.Windows.Forms.Timer
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblArtikelnummer = New System.Windows.Forms.Label
        Me.lblLagerort = New System.Windows.Forms.Label
        Me.lblEANNummer = New System.Windows.Forms.Label
        Me.lblLagernummer = New System.Windows.Forms.Label
        Me.lblBestellt = New System.Windows.Forms.Label
        Me.lblLieferbar = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtPosition = New System.Windows.Forms.TextBox
        Me.lblPosition = New System.Windows.Forms.Label
        Me.btVorheriger = New System.Windows.Forms.Button
        Me.btErster = New System.Windows.Forms.Button
        Me.btLetzter = New System.Windows.Forms.Button
        Me.btNächster = New System.Windows.Forms.Button
        Me.btPosition = New System.Windows.Forms.Button
        Me.btKomplett = New System.Windows.Forms.Button
        Me.btStueck = New System.Windows.Forms.Button
        Me.txtStueck = New System.Windows.Forms.TextBox
        Me.lblSNPflicht = New System.Windows.Forms.Label
        Me.lblZaehler = New System.Windows.Forms.Label
        Me.lblPos = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnClose.Location = New System.Drawing.Point(124, 242)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(113, 20)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Bearbeitung beenden"
        '
        'lblZeit
        '
        Me.lblZeit.BackColor = System.Drawing.SystemColors.Window
        Me.lblZeit.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblZeit.Location = New System.Drawing.Point(34, 247)
        Me.lblZeit.Name = "lblZeit"
        Me.lblZeit.Size = New System.Drawing.Size(60, 15)
        Me.lblZeit.Text = "00:00:00"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(3, 247)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 15)
        Me.Label2.Text = "Zeit:"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(3, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 16)
        Me.Label1.Text = "Artikelnummer:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(3, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 16)
        Me.Label3.Text = "Lagerort:"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.Location = New System.Drawing.Point(3, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 16)
        Me.Label4.Text = "EAN-Nummer:"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(3, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 16)
        Me.Label5.Text = "Lagernummer:"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label6.Location = New System.Drawing.Point(3, 68)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 16)
        Me.Label6.Text = "zu Kommissionieren:"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label7.Location = New System.Drawing.Point(3, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 16)
        Me.Label7.Text = "Lieferbar:"
        '
        'lblArtikelnummer
        '
        Me.lblArtikelnummer.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblArtikelnummer.Location = New System.Drawing.Point(105, 36)
        Me.lblArtikelnummer.Name = "lblArtikelnummer"
        Me.lblArtikelnummer.Size = New System.Drawing.Size(74, 16)
        Me.lblArtikelnummer.Text = "00000"
        '
        'lblLagerort
        '
        Me.lblLagerort.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLagerort.Location = New System.Drawing.Point(105, 84)
        Me.lblLagerort.Name = "lblLagerort"
        Me.lblLagerort.Size = New System.Drawing.Size(74, 16)
        Me.lblLagerort.Text = "00000"
        '
        'lblEANNummer
        '
        Me.lblEANNummer.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblEANNummer.Location = New System.Drawing.Point(105, 116)
        Me.lblEANNummer.Name = "lblEANNummer"
        Me.lblEANNummer.Size = New System.Drawing.Size(74, 16)
        Me.lblEANNummer.Text = "00000"
        '
        'lblLagernummer
        '
        Me.lblLagernummer.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLagernummer.Location = New System.Drawing.Point(105, 100)
        Me.lblLagernummer.Name = "lblLagernummer"
        Me.lblLagernummer.Size = New System.Drawing.Size(74, 16)
        Me.lblLagernummer.Text = "00000"
        '
        'lblBestellt
        '
        Me.lblBestellt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblBestellt.Location = New System.Drawing.Point(105, 68)
        Me.lblBestellt.Name = "lblBestellt"
        Me.lblBestellt.Size = New System.Drawing.Size(74, 16)
        Me.lblBestellt.Text = "00000"
        '
        'lblLieferbar
        '
        Me.lblLieferbar.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLieferbar.Location = New System.Drawing.Point(105, 52)
        Me.lblLieferbar.Name = "lblLieferbar"
        Me.lblLieferbar.Size = New System.Drawing.Size(74, 16)
        Me.lblLieferbar.Text = "00000"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label8.Location = New System.Drawing.Point(3, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 16)
        Me.Label8.Text = "Position:"
        '
        'txtPosition
        '
        Me.txtPosition.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtPosition.Location = New System.Drawing.Point(172, 31)
        Me.txtPosition.Name = "txtPosition"
        Me.txtPosition.Size = New System.Drawing.Size(46, 18)
        Me.txtPosition.TabIndex = 50
        '
        'lblPosition
        '
        Me.lblPosition.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblPosition.Location = New System.Drawing.Point(49, 17)
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.Size = New System.Drawing.Size(54, 16)
        Me.lblPosition.Text = "1 von 1"
        '
        'btVorheriger
        '
        Me.btVorheriger.Location = New System.Drawing.Point(172, 12)
        Me.btVorheriger.Name = "btVorheriger"
        Me.btVorheriger.Size = New System.Drawing.Size(20, 16)
        Me.btVorheriger.TabIndex = 53
        Me.btVorheriger.Text = "<"
        '
        'btErster
        '
        Me.btErster.Location = New System.Drawing.Point(146, 12)
        Me.btErster.Name = "btErster"
        Me.btErster.Size = New System.Drawing.Size(27, 16)
        Me.btErster.TabIndex = 54
        Me.btErster.Text = "<<"
        '
        'btLetzter
        '
        Me.btLetzter.Location = New System.Drawing.Point(210, 12)
        Me.btLetzter.Name = "btLetzter"
        Me.btLetzter.Size = New System.Drawing.Size(27, 16)
        Me.btLetzter.TabIndex = 55
        Me.btLetzter.Text = ">>"
        '
        'btNächster
        '
        Me.btNächster.Location = New System.Drawing.Point(191, 12)
        Me.btNächster.Name = "btNächster"
        Me.btNächster.Size = New System.Drawing.Size(20, 16)
        Me.btNächster.TabIndex = 56
        Me.btNächster.Text = ">"
        '
        'btPosition
        '
        Me.btPosition.Location = New System.Drawing.Point(217, 31)
        Me.btPosition.Name = "btPosition"
        Me.btPosition.Size = New System.Drawing.Size(20, 18)
        Me.btPosition.TabIndex = 57
        Me.btPosition.Text = ">"
        '
        'btKomplett
        '
        Me.btKomplett.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btKomplett.Location = New System.Drawing.Point(57, 160)
        Me.btKomplett.Name = "btKomplett"
        Me.btKomplett.Size = New System.Drawing.Size(65, 18)
        Me.btKomplett.TabIndex = 74
        Me.btKomplett.Text = "100%"
        '
        'btStueck
        '
        Me.btStueck.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btStueck.Location = New System.Drawing.Point(190, 160)
        Me.btStueck.Name = "btStueck"
        Me.btStueck.Size = New System.Drawing.Size(42, 18)
        Me.btStueck.TabIndex = 91
        Me.btStueck.Text = "Stück"
        '
        'txtStueck
        '
        Me.txtStueck.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtStueck.Location = New System.Drawing.Point(125, 160)
        Me.txtStueck.Name = "txtStueck"
        Me.txtStueck.Size = New System.Drawing.Size(65, 18)
        Me.txtStueck.TabIndex = 92
        '
        'lblSNPflicht
        '
        Me.lblSNPflicht.Location = New System.Drawing.Point(3, 132)
        Me.lblSNPflicht.Name = "lblSNPflicht"
        Me.lblSNPflicht.Size = New System.Drawing.Size(85, 16)
        Me.lblSNPflicht.Visible = False
        '
        'lblZaehler
        '
        Me.lblZaehler.Location = New System.Drawing.Point(105, 132)
        Me.lblZaehler.Name = "lblZaehler"
        Me.lblZaehler.Size = New System.Drawing.Size(74, 16)
        Me.lblZaehler.Text = "Label9"
        Me.lblZaehler.Visible = False
        '
        'lblPos
        '
        Me.lblPos.Location = New System.Drawing.Point(3, 132)
        Me.lblPos.Name = "lblPos"
        Me.lblPos.Size = New System.Drawing.Size(74, 16)
        Me.lblPos.Text = "Label9"
        Me.lblPos.Visible = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(240, 15)
        Me.Label9.Text = "Positionsübersicht"
        '
        'fmPositionen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 265)
        Me.Controls.Add(Me.lblPos)
        Me.Controls.Add(Me.lblZaehler)
        Me.Controls.Add(Me.lblSNPflicht)
        Me.Controls.Add(Me.txtStueck)
        Me.Controls.Add(Me.btStueck)
        Me.Controls.Add(Me.btKomplett)
        Me.Controls.Add(Me.txtPosition)
        Me.Controls.Add(Me.lblLieferbar)
        Me.Controls.Add(Me.lblLagernummer)
        Me.Controls.Add(Me.lblEANNummer)
        Me.Controls.Add(Me.lblLagerort)
        Me.Controls.Add(Me.lblArtikelnummer)
        Me.Controls.Add(Me.lblBestellt)
        Me.Controls.Add(Me.btPosition)
        Me.Controls.Add(Me.btNächster)
        Me.Controls.Add(Me.btLetzter)
        Me.Controls.Add(Me.btErster)
        Me.Controls.Add(Me.btVorheriger)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblPosition)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblZeit)
        Me.Controls.Add(Me.btnClose)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "fmPositionen"
        Me.Text = "SYRINEX-Kommissionierungssystem"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblZeit As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tmTimer As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblArtikelnummer As System.Windows.Forms.Label
    Friend WithEvents lblLagerort As System.Windows.Forms.Label
    Friend WithEvents lblEANNummer As System.Windows.Forms.Label
    Friend WithEvents lblLagernummer As System.Windows.Forms.Label
    Friend WithEvents lblBestellt As System.Windows.Forms.Label
    Friend WithEvents lblLieferbar As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPosition As System.Windows.Forms.TextBox
    Friend WithEvents lblPosition As System.Windows.Forms.Label
    Friend WithEvents btVorheriger As System.Windows.Forms.Button
    Friend WithEvents btErster As System.Windows.Forms.Button
    Friend WithEvents btLetzter As System.Windows.Forms.Button
    Friend WithEvents btNächster As System.Windows.Forms.Button
    Friend WithEvents btPosition As System.Windows.Forms.Button
    Friend WithEvents btKomplett As System.Windows.Forms.Button
    Friend WithEvents btStueck As System.Windows.Forms.Button
    Friend WithEvents txtStueck As System.Windows.Forms.TextBox
    Friend WithEvents lblSNPflicht As System.Windows.Forms.Label
    Friend WithEvents lblZaehler As System.Windows.Forms.Label
    Friend WithEvents lblPos As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu

End Class
