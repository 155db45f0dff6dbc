<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnmelden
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAnmelden))
        Me.cmbBenutzer = New System.Windows.Forms.ComboBox
        Me.pnlHaupt = New System.Windows.Forms.Panel
        Me.cmdKollegstufe = New System.Windows.Forms.Button
        Me.cmdAbbrechen = New System.Windows.Forms.Button
        Me.cmdNeuerBenutzer = New System.Windows.Forms.Button
        Me.cmdBenutzerLöschen = New System.Windows.Forms.Button
        Me.cmdAnmelden = New System.Windows.Forms.Button
        Me.cmdPasswortÄndern = New System.Windows.Forms.Button
        Me.txtPasswort = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlNeuerBenutzer = New System.Windows.Forms.Panel
        Me.txtNeuPasswortWiederholen = New System.Windows.Forms.TextBox
        Me.cmdNeuErstellen = New System.Windows.Forms.Button
        Me.cmdNeuAbbrechen = New System.Windows.Forms.Button
        Me.txtNeuPasswort = New System.Windows.Forms.TextBox
        Me.txtNeuBenutzer = New System.Windows.Forms.TextBox
        Me.N = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.pnlPasswortÄndern = New System.Windows.Forms.Panel
        Me.cmdÄndernAbbrechen = New System.Windows.Forms.Button
        Me.cmdÄndern = New System.Windows.Forms.Button
        Me.txtNeuesPasswort = New System.Windows.Forms.TextBox
        Me.txtAltesPasswort = New System.Windows.Forms.TextBox
        Me.txtNeuesPasswortWiederholen = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.pnlHaupt.SuspendLayout()
        Me.pnlNeuerBenutzer.SuspendLayout()
        Me.pnlPasswortÄndern.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbBenutzer
        '
        Me.cmbBenutzer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBenutzer.FormattingEnabled = True
        Me.cmbBenutzer.Location = New System.Drawing.Point(6, 16)
        Me.cmbBenutzer.Name = "cmbBenutzer"
        Me.cmbBenutzer.Size = New System.Drawing.Size(154, 21)
        Me.cmbBenutzer.TabIndex = 0
        '
        'pnlHaupt
        '
        Me.pnlHaupt.Controls.Add(Me.cmdKollegstufe)
        Me.pnlHaupt.Controls.Add(Me.cmdAbbrechen)
        Me.pnlHaupt.Controls.Add(Me.cmdNeuerBenutzer)
        Me.pnlHaupt.Controls.Add(Me.cmdBenutzerLöschen)
        Me.pnlHaupt.Controls.Add(Me.cmdAnmelden)
        Me.pnlHaupt.Controls.Add(Me.cmdPasswortÄndern)
        Me.pnlHaupt.Controls.Add(Me.txtPasswort)
        Me.pnlHaupt.Controls.Add(Me.cmbBenutzer)
        Me.pnlHaupt.Controls.Add(Me.Label2)
        Me.pnlHaupt.Controls.Add(Me.Label1)
        Me.pnlHaupt.Enabled = False
        Me.pnlHaupt.Location = New System.Drawing.Point(12, 12)
        Me.pnlHaupt.Name = "pnlHaupt"
        Me.pnlHaupt.Size = New System.Drawing.Size(276, 151)
        Me.pnlHaupt.TabIndex = 0
        '
        'cmdKollegstufe
        '
        Me.cmdKollegstufe.Enabled = False
        Me.cmdKollegstufe.Location = New System.Drawing.Point(64, 91)
        Me.cmdKollegstufe.Name = "cmdKollegstufe"
        Me.cmdKollegstufe.Size = New System.Drawing.Size(75, 23)
        Me.cmdKollegstufe.TabIndex = 5
        Me.cmdKollegstufe.Text = "Kollegstufe"
        Me.cmdKollegstufe.UseVisualStyleBackColor = True
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAbbrechen.Location = New System.Drawing.Point(6, 120)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(100, 23)
        Me.cmdAbbrechen.TabIndex = 7
        Me.cmdAbbrechen.Text = "Ab&brechen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'cmdNeuerBenutzer
        '
        Me.cmdNeuerBenutzer.Location = New System.Drawing.Point(166, 13)
        Me.cmdNeuerBenutzer.Name = "cmdNeuerBenutzer"
        Me.cmdNeuerBenutzer.Size = New System.Drawing.Size(101, 23)
        Me.cmdNeuerBenutzer.TabIndex = 2
        Me.cmdNeuerBenutzer.Text = "Neuer Benutzer"
        Me.cmdNeuerBenutzer.UseVisualStyleBackColor = True
        '
        'cmdBenutzerLöschen
        '
        Me.cmdBenutzerLöschen.Enabled = False
        Me.cmdBenutzerLöschen.Location = New System.Drawing.Point(166, 42)
        Me.cmdBenutzerLöschen.Name = "cmdBenutzerLöschen"
        Me.cmdBenutzerLöschen.Size = New System.Drawing.Size(101, 23)
        Me.cmdBenutzerLöschen.TabIndex = 3
        Me.cmdBenutzerLöschen.Text = "Benutzer löschen"
        Me.cmdBenutzerLöschen.UseVisualStyleBackColor = True
        '
        'cmdAnmelden
        '
        Me.cmdAnmelden.Enabled = False
        Me.cmdAnmelden.Location = New System.Drawing.Point(112, 120)
        Me.cmdAnmelden.Name = "cmdAnmelden"
        Me.cmdAnmelden.Size = New System.Drawing.Size(100, 23)
        Me.cmdAnmelden.TabIndex = 6
        Me.cmdAnmelden.Text = "Anmelden"
        Me.cmdAnmelden.UseVisualStyleBackColor = True
        '
        'cmdPasswortÄndern
        '
        Me.cmdPasswortÄndern.Enabled = False
        Me.cmdPasswortÄndern.Location = New System.Drawing.Point(166, 71)
        Me.cmdPasswortÄndern.Name = "cmdPasswortÄndern"
        Me.cmdPasswortÄndern.Size = New System.Drawing.Size(101, 23)
        Me.cmdPasswortÄndern.TabIndex = 4
        Me.cmdPasswortÄndern.Text = "Passwort ändern"
        Me.cmdPasswortÄndern.UseVisualStyleBackColor = True
        '
        'txtPasswort
        '
        Me.txtPasswort.Enabled = False
        Me.txtPasswort.Location = New System.Drawing.Point(6, 55)
        Me.txtPasswort.MaxLength = 32
        Me.txtPasswort.Name = "txtPasswort"
        Me.txtPasswort.Size = New System.Drawing.Size(154, 20)
        Me.txtPasswort.TabIndex = 1
        Me.txtPasswort.UseSystemPasswordChar = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Benutzername:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Passwort:"
        '
        'pnlNeuerBenutzer
        '
        Me.pnlNeuerBenutzer.Controls.Add(Me.txtNeuPasswortWiederholen)
        Me.pnlNeuerBenutzer.Controls.Add(Me.cmdNeuErstellen)
        Me.pnlNeuerBenutzer.Controls.Add(Me.cmdNeuAbbrechen)
        Me.pnlNeuerBenutzer.Controls.Add(Me.txtNeuPasswort)
        Me.pnlNeuerBenutzer.Controls.Add(Me.txtNeuBenutzer)
        Me.pnlNeuerBenutzer.Controls.Add(Me.N)
        Me.pnlNeuerBenutzer.Controls.Add(Me.Label4)
        Me.pnlNeuerBenutzer.Controls.Add(Me.Label3)
        Me.pnlNeuerBenutzer.Enabled = False
        Me.pnlNeuerBenutzer.Location = New System.Drawing.Point(12, 12)
        Me.pnlNeuerBenutzer.Name = "pnlNeuerBenutzer"
        Me.pnlNeuerBenutzer.Size = New System.Drawing.Size(276, 151)
        Me.pnlNeuerBenutzer.TabIndex = 1
        '
        'txtNeuPasswortWiederholen
        '
        Me.txtNeuPasswortWiederholen.Location = New System.Drawing.Point(6, 94)
        Me.txtNeuPasswortWiederholen.MaxLength = 32
        Me.txtNeuPasswortWiederholen.Name = "txtNeuPasswortWiederholen"
        Me.txtNeuPasswortWiederholen.Size = New System.Drawing.Size(154, 20)
        Me.txtNeuPasswortWiederholen.TabIndex = 2
        Me.txtNeuPasswortWiederholen.UseSystemPasswordChar = True
        '
        'cmdNeuErstellen
        '
        Me.cmdNeuErstellen.Location = New System.Drawing.Point(112, 120)
        Me.cmdNeuErstellen.Name = "cmdNeuErstellen"
        Me.cmdNeuErstellen.Size = New System.Drawing.Size(100, 23)
        Me.cmdNeuErstellen.TabIndex = 3
        Me.cmdNeuErstellen.Text = "Erstellen"
        Me.cmdNeuErstellen.UseVisualStyleBackColor = True
        '
        'cmdNeuAbbrechen
        '
        Me.cmdNeuAbbrechen.Location = New System.Drawing.Point(6, 120)
        Me.cmdNeuAbbrechen.Name = "cmdNeuAbbrechen"
        Me.cmdNeuAbbrechen.Size = New System.Drawing.Size(100, 23)
        Me.cmdNeuAbbrechen.TabIndex = 4
        Me.cmdNeuAbbrechen.Text = "Ab&brechen"
        Me.cmdNeuAbbrechen.UseVisualStyleBackColor = True
        '
        'txtNeuPasswort
        '
        Me.txtNeuPasswort.Location = New System.Drawing.Point(6, 55)
        Me.txtNeuPasswort.MaxLength = 32
        Me.txtNeuPasswort.Name = "txtNeuPasswort"
        Me.txtNeuPasswort.Size = New System.Drawing.Size(154, 20)
        Me.txtNeuPasswort.TabIndex = 1
        Me.txtNeuPasswort.UseSystemPasswordChar = True
        '
        'txtNeuBenutzer
        '
        Me.txtNeuBenutzer.Location = New System.Drawing.Point(6, 16)
        Me.txtNeuBenutzer.Name = "txtNeuBenutzer"
        Me.txtNeuBenutzer.Size = New System.Drawing.Size(154, 20)
        Me.txtNeuBenutzer.TabIndex = 0
        '
        'N
        '
        Me.N.AutoSize = True
        Me.N.Location = New System.Drawing.Point(3, 78)
        Me.N.Name = "N"
        Me.N.Size = New System.Drawing.Size(147, 13)
        Me.N.TabIndex = 6
        Me.N.Text = "Neues Passwort wiederholen:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Neues Passwort:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Neuer Benutzername:"
        '
        'pnlPasswortÄndern
        '
        Me.pnlPasswortÄndern.Controls.Add(Me.cmdÄndernAbbrechen)
        Me.pnlPasswortÄndern.Controls.Add(Me.cmdÄndern)
        Me.pnlPasswortÄndern.Controls.Add(Me.txtNeuesPasswort)
        Me.pnlPasswortÄndern.Controls.Add(Me.txtAltesPasswort)
        Me.pnlPasswortÄndern.Controls.Add(Me.txtNeuesPasswortWiederholen)
        Me.pnlPasswortÄndern.Controls.Add(Me.Label7)
        Me.pnlPasswortÄndern.Controls.Add(Me.Label6)
        Me.pnlPasswortÄndern.Controls.Add(Me.Label5)
        Me.pnlPasswortÄndern.Enabled = False
        Me.pnlPasswortÄndern.Location = New System.Drawing.Point(12, 12)
        Me.pnlPasswortÄndern.Name = "pnlPasswortÄndern"
        Me.pnlPasswortÄndern.Size = New System.Drawing.Size(276, 151)
        Me.pnlPasswortÄndern.TabIndex = 2
        '
        'cmdÄndernAbbrechen
        '
        Me.cmdÄndernAbbrechen.Location = New System.Drawing.Point(6, 120)
        Me.cmdÄndernAbbrechen.Name = "cmdÄndernAbbrechen"
        Me.cmdÄndernAbbrechen.Size = New System.Drawing.Size(100, 23)
        Me.cmdÄndernAbbrechen.TabIndex = 4
        Me.cmdÄndernAbbrechen.Text = "Ab&brechen"
        Me.cmdÄndernAbbrechen.UseVisualStyleBackColor = True
        '
        'cmdÄndern
        '
        Me.cmdÄndern.Location = New System.Drawing.Point(112, 120)
        Me.cmdÄndern.Name = "cmdÄndern"
        Me.cmdÄndern.Size = New System.Drawing.Size(100, 23)
        Me.cmdÄndern.TabIndex = 3
        Me.cmdÄndern.Text = "Ändern"
        Me.cmdÄndern.UseVisualStyleBackColor = True
        '
        'txtNeuesPasswort
        '
        Me.txtNeuesPasswort.Location = New System.Drawing.Point(6, 55)
        Me.txtNeuesPasswort.MaxLength = 32
        Me.txtNeuesPasswort.Name = "txtNeuesPasswort"
        Me.txtNeuesPasswort.Size = New System.Drawing.Size(154, 20)
        Me.txtNeuesPasswort.TabIndex = 1
        Me.txtNeuesPasswort.UseSystemPasswordChar = True
        '
        'txtAltesPasswort
        '
        Me.txtAltesPasswort.Location = New System.Drawing.Point(6, 16)
        Me.txtAltesPasswort.MaxLength = 32
        Me.txtAltesPasswort.Name = "txtAltesPasswort"
        Me.txtAltesPasswort.Size = New System.Drawing.Size(154, 20)
        Me.txtAltesPasswort.TabIndex = 0
        Me.txtAltesPasswort.UseSystemPasswordChar = True
        '
        'txtNeuesPasswortWiederholen
        '
        Me.txtNeuesPasswortWiederholen.Location = New System.Drawing.Point(6, 94)
        Me.txtNeuesPasswortWiederholen.MaxLength = 32
        Me.txtNeuesPasswortWiederholen.Name = "txtNeuesPasswortWiederholen"
        Me.txtNeuesPasswortWiederholen.Size = New System.Drawing.Size(154, 20)
        Me.txtNeuesPasswortWiederholen.TabIndex = 2
        Me.txtNeuesPasswortWiederholen.UseSystemPasswordChar = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 78)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(147, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Neues Passwort wiederholen:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Altes Passwort:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 39)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Neues Passwort:"
        '
        'frmAnmelden
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(294, 168)
        Me.Controls.Add(Me.pnlHaupt)
        Me.Controls.Add(Me.pnlNeuerBenutzer)
        Me.Controls.Add(Me.pnlPasswortÄndern)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAnmelden"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Anmelden"
        Me.pnlHaupt.ResumeLayout(False)
        Me.pnlHaupt.PerformLayout()
        Me.pnlNeuerBenutzer.ResumeLayout(False)
        Me.pnlNeuerBenutzer.PerformLayout()
        Me.pnlPasswortÄndern.ResumeLayout(False)
        Me.pnlPasswortÄndern.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents cmbBenutzer As System.Windows.Forms.ComboBox
    Private WithEvents pnlHaupt As System.Windows.Forms.Panel
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents cmdAbbrechen As System.Windows.Forms.Button
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents cmdNeuerBenutzer As System.Windows.Forms.Button
    Private WithEvents cmdBenutzerLöschen As System.Windows.Forms.Button
    Private WithEvents cmdAnmelden As System.Windows.Forms.Button
    Private WithEvents cmdPasswortÄndern As System.Windows.Forms.Button
    Private WithEvents txtPasswort As System.Windows.Forms.TextBox
    Private WithEvents pnlNeuerBenutzer As System.Windows.Forms.Panel
    Private WithEvents cmdNeuErstellen As System.Windows.Forms.Button
    Private WithEvents cmdNeuAbbrechen As System.Windows.Forms.Button
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents txtNeuPasswort As System.Windows.Forms.TextBox
    Private WithEvents txtNeuBenutzer As System.Windows.Forms.TextBox
    Private WithEvents txtNeuPasswortWiederholen As System.Windows.Forms.TextBox
    Private WithEvents N As System.Windows.Forms.Label
    Private WithEvents pnlPasswortÄndern As System.Windows.Forms.Panel
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents cmdÄndernAbbrechen As System.Windows.Forms.Button
    Private WithEvents cmdÄndern As System.Windows.Forms.Button
    Private WithEvents txtNeuesPasswort As System.Windows.Forms.TextBox
    Private WithEvents txtAltesPasswort As System.Windows.Forms.TextBox
    Private WithEvents txtNeuesPasswortWiederholen As System.Windows.Forms.TextBox
    Private WithEvents cmdKollegstufe As System.Windows.Forms.Button
End Class
