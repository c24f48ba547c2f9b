<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmServer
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
        Me.btSchliessen = New System.Windows.Forms.Button
        Me.btSpeichern = New System.Windows.Forms.Button
        Me.txtServer = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtBenutzer = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPasswort = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.rbMSSQL = New System.Windows.Forms.RadioButton
        Me.rbMySQL = New System.Windows.Forms.RadioButton
        Me.txtDatenbank = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnTestverbindung = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.SuspendLayout()
        '
        'btSchliessen
        '
        Me.btSchliessen.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btSchliessen.Location = New System.Drawing.Point(167, 247)
        Me.btSchliessen.Name = "btSchliessen"
        Me.btSchliessen.Size = New System.Drawing.Size(70, 18)
        Me.btSchliessen.TabIndex = 15
        Me.btSchliessen.Text = "Abbrechen"
        '
        'btSpeichern
        '
        Me.btSpeichern.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btSpeichern.Location = New System.Drawing.Point(91, 247)
        Me.btSpeichern.Name = "btSpeichern"
        Me.btSpeichern.Size = New System.Drawing.Size(70, 18)
        Me.btSpeichern.TabIndex = 14
        Me.btSpeichern.Text = "Übernehmen"
        '
        'txtServer
        '
        Me.txtServer.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtServer.Location = New System.Drawing.Point(3, 30)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(234, 19)
        Me.txtServer.TabIndex = 16
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(3, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 20)
        Me.Label2.Text = "Servername:"
        '
        'txtBenutzer
        '
        Me.txtBenutzer.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtBenutzer.Location = New System.Drawing.Point(3, 108)
        Me.txtBenutzer.Name = "txtBenutzer"
        Me.txtBenutzer.Size = New System.Drawing.Size(234, 19)
        Me.txtBenutzer.TabIndex = 21
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(3, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 20)
        Me.Label3.Text = "Benutzername:"
        '
        'txtPasswort
        '
        Me.txtPasswort.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtPasswort.Location = New System.Drawing.Point(3, 147)
        Me.txtPasswort.Name = "txtPasswort"
        Me.txtPasswort.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswort.Size = New System.Drawing.Size(234, 19)
        Me.txtPasswort.TabIndex = 24
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.Location = New System.Drawing.Point(3, 134)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 20)
        Me.Label4.Text = "Passwort:"
        '
        'rbMSSQL
        '
        Me.rbMSSQL.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.rbMSSQL.Location = New System.Drawing.Point(3, 176)
        Me.rbMSSQL.Name = "rbMSSQL"
        Me.rbMSSQL.Size = New System.Drawing.Size(72, 20)
        Me.rbMSSQL.TabIndex = 26
        Me.rbMSSQL.Text = "MS-SQL"
        '
        'rbMySQL
        '
        Me.rbMySQL.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.rbMySQL.Location = New System.Drawing.Point(71, 176)
        Me.rbMySQL.Name = "rbMySQL"
        Me.rbMySQL.Size = New System.Drawing.Size(72, 20)
        Me.rbMySQL.TabIndex = 27
        Me.rbMySQL.Text = "MySQL"
        '
        'txtDatenbank
        '
        Me.txtDatenbank.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtDatenbank.Location = New System.Drawing.Point(3, 69)
        Me.txtDatenbank.Name = "txtDatenbank"
        Me.txtDatenbank.Size = New System.Drawing.Size(234, 19)
        Me.txtDatenbank.TabIndex = 29
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(3, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 20)
        Me.Label1.Text = "Datenbankname:"
        '
        'btnTestverbindung
        '
        Me.btnTestverbindung.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnTestverbindung.Location = New System.Drawing.Point(149, 176)
        Me.btnTestverbindung.Name = "btnTestverbindung"
        Me.btnTestverbindung.Size = New System.Drawing.Size(88, 20)
        Me.btnTestverbindung.TabIndex = 34
        Me.btnTestverbindung.Text = "Testverbindung"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(240, 15)
        Me.Label5.Text = "Servereinstellungen"
        '
        'fmServer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnTestverbindung)
        Me.Controls.Add(Me.txtDatenbank)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rbMySQL)
        Me.Controls.Add(Me.rbMSSQL)
        Me.Controls.Add(Me.txtPasswort)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtBenutzer)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtServer)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btSchliessen)
        Me.Controls.Add(Me.btSpeichern)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "fmServer"
        Me.Text = "SYRINEX-Kommissionierungssystem"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btSchliessen As System.Windows.Forms.Button
    Friend WithEvents btSpeichern As System.Windows.Forms.Button
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBenutzer As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPasswort As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rbMSSQL As System.Windows.Forms.RadioButton
    Friend WithEvents rbMySQL As System.Windows.Forms.RadioButton
    Friend WithEvents txtDatenbank As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnTestverbindung As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
End Class
