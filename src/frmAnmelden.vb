Imports System.IO
Imports System.Security.Cryptography
''' <summary>
''' Login dialog: it lists users from the *.snt files in SpeicherungsPfad and checks a password by
''' letting clsSchulnoten.Öffnen open that user's data. On success it sets the global ProgrammModul
''' and sets DialogResult.OK, which closes the form when it is shown modally. Three panels share the
''' form, and every mode switch works by setting one panel's Enabled to True. That panel's
''' EnabledChanged handler then brings it to the front, disables the other two panels and rebinds
''' AcceptButton and CancelButton. Creating, deleting and re-keying a user act directly on the
''' user's .snt and .knt files. BenutzerName and Passwort expose the selection and the typed
''' password, or empty strings when nothing is selected.
''' </summary>
Public Class frmAnmelden
    Private Sub cmdAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbbrechen.Click
        Me.Close()
    End Sub

    Private Sub pnlPasswortÄndern_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlPasswortÄndern.EnabledChanged
        ' Only the True branch acts, so disabling a panel from another handler does not set off a
        ' chain of further panel switches.
        If pnlPasswortÄndern.Enabled Then
            pnlPasswortÄndern.BringToFront()
            pnlHaupt.Enabled = False
            pnlNeuerBenutzer.Enabled = False
            AcceptButton = cmdÄndern
            CancelButton = cmdÄndernAbbrechen
            ' With DialogResult None, pressing Escape runs the button's Click handler, which
            ' returns to the main panel, instead of closing the whole dialog with a Cancel result.
            cmdÄndernAbbrechen.DialogResult = Windows.Forms.DialogResult.None
        End If
    End Sub

    Private Sub pnlNeuerBenutzer_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlNeuerBenutzer.EnabledChanged
        If pnlNeuerBenutzer.Enabled Then
            pnlNeuerBenutzer.BringToFront()
            pnlHaupt.Enabled = False
            pnlPasswortÄndern.Enabled = False
            AcceptButton = cmdNeuErstellen
            CancelButton = cmdNeuAbbrechen
            ' Same reason as in the password panel: Escape must return to the main panel, not end
            ' the dialog.
            cmdNeuAbbrechen.DialogResult = Windows.Forms.DialogResult.None
        End If
    End Sub

    Private Sub pnlHaupt_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlHaupt.EnabledChanged
        If pnlHaupt.Enabled Then
            pnlHaupt.BringToFront()
            pnlPasswortÄndern.Enabled = False
            pnlNeuerBenutzer.Enabled = False
            AcceptButton = cmdAnmelden
            ' cmdAbbrechen closes the form, so on the main panel Escape leaves the dialog.
            CancelButton = cmdAbbrechen
        End If
    End Sub

    Private Sub cmdNeuerBenutzer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNeuerBenutzer.Click
        pnlNeuerBenutzer.Enabled = True
        txtNeuBenutzer.Focus()
    End Sub

    Private Sub cmdBenutzerLöschen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBenutzerLöschen.Click
        ' The password is taken from the main txtPasswort box, so the user must type the current
        ' password before deleting.
        Dim BName As String = CStr(cmbBenutzer.SelectedItem)
        If MessageBox.Show("Wollen Sie den Benutzer " & BName & " wirklich löschen?", "Benutzer löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Dim k As New clsSchulnoten
            If k.Öffnen(BName, txtPasswort.Text) Then 'Passwort stimmt
                ' File.Delete does nothing when the file is missing, so any older .del backup is
                ' cleared first and the Move cannot collide with it. The .snt rename is not
                ' guarded, while the .knt rename below sits in an empty Try so a user without a
                ' .knt file is still deleted.
                File.Delete(SpeicherungsPfad & BName & ".snt.del")
                File.Move(SpeicherungsPfad & BName & ".snt", SpeicherungsPfad & BName & ".snt.del")
                Try
                    File.Delete(SpeicherungsPfad & BName & ".knt.del")
                    File.Move(SpeicherungsPfad & BName & ".knt", SpeicherungsPfad & BName & ".knt.del")
                Catch
                End Try
                ' The list is rebuilt from disk, and renaming to .snt.del removes the user because
                ' only *.snt files are listed.
                cmbBenutzer.Items.Clear()
                For Each Datei In Directory.GetFiles(SpeicherungsPfad, "*.snt", SearchOption.TopDirectoryOnly)
                    cmbBenutzer.Items.Add(Path.GetFileNameWithoutExtension(Datei))
                Next
                ' The rebuilt list has no selection, so calling the handler directly disables the
                ' password box and the buttons that need a user.
                cmbBenutzer_SelectedIndexChanged(sender, e)
            Else
                MessageBox.Show("Falsches Passwort eingegeben.", "Benutzer löschen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    Private Sub cmdPasswortÄndern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPasswortÄndern.Click
        pnlPasswortÄndern.Enabled = True
        txtAltesPasswort.Focus()
    End Sub

    Private Sub cmdÄndernAbbrechen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdÄndernAbbrechen.Click
        pnlHaupt.Enabled = True
        cmbBenutzer.Focus()
    End Sub

    Private Sub cmdNeuAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNeuAbbrechen.Click
        pnlHaupt.Enabled = True
        cmbBenutzer.Focus()
    End Sub

    Private Sub frmAnmelden_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Files are only listed here; if pnlHaupt is already enabled in the designer, the
        ' EnabledChanged handler will not fire.
        pnlHaupt.Enabled = True 'Eigentliche Aktion ist in pnlHaupt_EnabledChanged
        For Each Datei In Directory.GetFiles(SpeicherungsPfad, "*.snt", SearchOption.TopDirectoryOnly)
            cmbBenutzer.Items.Add(Path.GetFileNameWithoutExtension(Datei))
        Next
    End Sub

    Private Sub cmdNeuErstellen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNeuErstellen.Click
        ' Only the name is trimmed. An empty password passes, because the passwords are only
        ' compared with each other.
        If txtNeuBenutzer.Text.Trim <> "" Then
            If txtNeuPasswort.Text = txtNeuPasswortWiederholen.Text Then
                ' The existence test uses the same SpeicherungsPfad & name & ".snt" path that the
                ' login list and deletion rely on.
                If Not File.Exists(SpeicherungsPfad & txtNeuBenutzer.Text.Trim & ".snt") Then
                    ' Items.Add returns the new index, so the new user is selected at once, which
                    ' also runs cmbBenutzer_SelectedIndexChanged and enables the login controls.
                    cmbBenutzer.SelectedIndex = cmbBenutzer.Items.Add(txtNeuBenutzer.Text.Trim)
                    pnlHaupt.Enabled = True
                    txtPasswort.Focus()
                    Dim k As New clsSchulnoten
                    ' The result of Öffnen is ignored here. Speichern is what must create the .snt
                    ' file, and later Öffnen calls check the password against that file.
                    k.Öffnen(txtNeuBenutzer.Text.Trim, txtNeuPasswort.Text)
                    k.Speichern()
                    k = Nothing
                    txtNeuBenutzer.Text = ""
                    txtNeuPasswort.Text = ""
                    txtNeuPasswortWiederholen.Text = ""
                Else
                    MessageBox.Show("Der Benutzername ist bereits vorhanden.", "Neuer Benutzer", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                End If
            Else
                MessageBox.Show("Die Eingegebenen Passwörter stimmen nicht überein.", "Neuer Benutzer", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End If
        Else
            MessageBox.Show("Sie haben keinen Benutzernamen eingegeben.", "Neuer Benutzer", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    Private Sub cmbBenutzer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBenutzer.SelectedIndexChanged
        If cmbBenutzer.SelectedIndex <> -1 Then
            txtPasswort.Text = ""
            txtPasswort.Enabled = True
            txtPasswort.Focus()
            cmdAnmelden.Enabled = True
            cmdPasswortÄndern.Enabled = True
            cmdBenutzerLöschen.Enabled = True
            cmdKollegstufe.Enabled = True
        Else
            txtPasswort.Enabled = False
            cmdAnmelden.Enabled = False
            cmdPasswortÄndern.Enabled = False
            cmdBenutzerLöschen.Enabled = False
            cmdKollegstufe.Enabled = False
        End If
    End Sub

    Private Sub cmdAnmelden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnmelden.Click
        If cmbBenutzer.SelectedIndex > -1 Then
            Dim s As String = cmbBenutzer.SelectedItem.ToString
            Dim k As New clsSchulnoten
            ' The password is valid only when clsSchulnoten can open the user's data with it; no
            ' separate password check exists.
            If k.Öffnen(s, txtPasswort.Text) Then 'Passwort stimmt
                MessageBox.Show("Willkommen " & s & "!", "Anmelden", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                ProgrammModul = eProgrammModul.normal
                ' Setting DialogResult on a modal form closes it, so the caller continues with
                ' ProgrammModul already set.
                DialogResult = Windows.Forms.DialogResult.OK
            Else
                MessageBox.Show("Sie haben das falsche Passwort eingegeben.", "Anmelden", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                txtPasswort.Focus()
            End If
        End If
    End Sub
    Private Sub cmdKollegstufe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKollegstufe.Click
        If cmbBenutzer.SelectedIndex > -1 Then
            Dim s As String = cmbBenutzer.SelectedItem.ToString
            Dim k As New clsSchulnoten
            If k.Öffnen(s, txtPasswort.Text) Then 'Passwort stimmt
                MessageBox.Show("Willkommen im Kollegstufenmodul " & s & "!", "Anmelden", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                ' Same check as cmdAnmelden_Click; only the ProgrammModul value and the greeting
                ' differ.
                ProgrammModul = eProgrammModul.kollegstufe
                DialogResult = Windows.Forms.DialogResult.OK
            Else
                MessageBox.Show("Sie haben das falsche Passwort eingegeben.", "Anmelden", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                txtPasswort.Focus()
            End If
        End If
    End Sub

    Friend ReadOnly Property BenutzerName() As String
        Get
            ' Guards against SelectedItem being Nothing when no user is chosen.
            If cmbBenutzer.SelectedIndex > -1 Then
                Return cmbBenutzer.SelectedItem.ToString
            Else
                Return String.Empty
            End If
        End Get
    End Property

    Friend ReadOnly Property Passwort() As String
        Get
            If cmbBenutzer.SelectedIndex > -1 Then
                Return txtPasswort.Text
            Else
                Return String.Empty
            End If
        End Get
    End Property

    Private Sub cmdÄndern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdÄndern.Click
        ' The old password is checked before any file is touched. A failed Öffnen leaves both
        ' files unchanged.
        If txtNeuesPasswort.Text = txtNeuesPasswortWiederholen.Text Then
            Dim Benutzer As String = CStr(cmbBenutzer.SelectedItem)
            Dim k As New clsSchulnoten
            If k.Öffnen(Benutzer, txtAltesPasswort.Text) Then
                Try
                    ' The .snt file is re-keyed first. If the .knt call then throws, the .snt file
                    ' already uses the new password while the .knt file keeps the old one.
                    PasswortÄndern(SpeicherungsPfad & Benutzer & ".snt", txtAltesPasswort.Text, txtNeuesPasswort.Text)
                    PasswortÄndern(SpeicherungsPfad & Benutzer & ".knt", txtAltesPasswort.Text, txtNeuesPasswort.Text)
                    txtAltesPasswort.Text = ""
                    txtNeuesPasswort.Text = ""
                    txtNeuesPasswortWiederholen.Text = ""
                    pnlHaupt.Enabled = True
                    txtPasswort.Focus()
                Catch
                    MessageBox.Show("Fehler beim Passwort Ändern", "Schulnoten", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Else
                MessageBox.Show("Falsches Passwort.", "Passwort ändern", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End If
        Else
            MessageBox.Show("Die Eingegebenen Passwörter stimmen nicht überein.", "Passwort ändern", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    ''' <summary>
    ''' Re-encrypts one file by decrypting it fully into memory with a key built from the old
    ''' password, then overwriting it with a key built from the new one. The IV stays the same. A
    ''' missing file, such as a user without a .knt file, is skipped silently.
    ''' </summary>
    Private Sub PasswortÄndern(ByVal Datei As String, ByVal PasswortAlt As String, ByVal PasswortNeu As String)
        If File.Exists(Datei) Then
            Dim FStream As New FileStream(Datei, FileMode.Open) 'Datei öffnen
            Dim Crypto As New RijndaelManaged
            ' The key is the password followed by the first 32 - length characters of a fixed
            ' string, always 32 ASCII bytes, which is the 256-bit Rijndael key size. For a
            ' 6-character password, 26 padding characters are appended. A password longer than 32
            ' characters gives a negative length, so Substring throws, which cmdÄndern_Click
            ' catches. ASCII turns non-ASCII characters into '?'.
            Dim Decryptor As ICryptoTransform = Crypto.CreateDecryptor(System.Text.Encoding.ASCII.GetBytes(PasswortAlt & "KEY_PADDING_PLACEHOLDER_32_CHARS".Substring(0, 32 - PasswortAlt.Length)), System.Text.Encoding.ASCII.GetBytes("IV_PLACEHOLDER16"))
            Dim CRead As New CryptoStream(FStream, Decryptor, CryptoStreamMode.Read)
            Dim Reader As StreamReader = New StreamReader(CRead, True)
            Dim Inhalt As String = Reader.ReadToEnd
            ' Closing the reader also closes the CryptoStream and the FileStream. The file must be
            ' released before it is reopened with FileMode.Create below.
            Reader.Close()

            Dim Cryp As New RijndaelManaged
            Dim Ench As ICryptoTransform = Cryp.CreateEncryptor(System.Text.Encoding.ASCII.GetBytes(PasswortNeu & "KEY_PADDING_PLACEHOLDER_32_CHARS".Substring(0, 32 - PasswortNeu.Length)), System.Text.Encoding.ASCII.GetBytes("IV_PLACEHOLDER16"))
            ' FileMode.Create truncates the file, so the old content survives only in Inhalt from
            ' this point.
            Dim FStr As New FileStream(Datei, FileMode.Create)
            Dim CW As New CryptoStream(FStr, Ench, CryptoStreamMode.Write)
            Dim Writer As New StreamWriter(CW, System.Text.Encoding.UTF8)
            Writer.WriteLine(Inhalt)
            ' Closing the writer flushes the final encrypted block, with its padding, through the
            ' CryptoStream and closes the file.
            Writer.Close()
        End If
    End Sub
End Class
