Imports System.IO

Public Class frm_LogIn

    ' Nutzer und Passwörter, eine Zeile je Nutzer: NAME;Passwort. ADMIN legt die Nutzer an.
    Private Nutzer As New Dictionary(Of String, String)
    ' True, wenn die Login-Funktion aus den Einstellungen eingeschaltet wird (Hauptmenü gesperrt).
    Private flag_Hauptmenü_gesperrt As Boolean

    ''' <summary>
    ''' The user file is LoginNutzer.txt in the data folder, with one "NAME;Passwort" line per user,
    ''' read and written as UTF-8.
    ''' </summary>
    Private Function Pfad_Nutzerdatei() As String
        Return ProgVariablen.PfadDaten & "LoginNutzer.txt"
    End Function

    Private Sub Nutzer_einlesen()
        Dim strTeile() As String
        ' The dictionary is emptied first, so it ends up holding only what is in the file now;
        ' with no file it stays empty.
        Nutzer.Clear()
        If Not File.Exists(Pfad_Nutzerdatei) Then Exit Sub
        For Each Zeile As String In File.ReadAllLines(Pfad_Nutzerdatei, System.Text.Encoding.UTF8)
            ' A limit of 2 splits only at the first ";", so a password may itself contain ";".
            ' Lines without ";" are skipped, and a name that appears twice keeps the password from
            ' its later line.
            strTeile = Split(Zeile, ";", 2)
            If strTeile.Length = 2 Then Nutzer(strTeile(0)) = strTeile(1)
        Next
    End Sub

    Private Sub Nutzer_speichern()
        ' The whole file is rewritten from the dictionary on every change, and the list box is
        ' then refilled from the keys.
        File.WriteAllLines(Pfad_Nutzerdatei, Nutzer.Select(Function(n) n.Key & ";" & n.Value), System.Text.Encoding.UTF8)
        lst_Nutzer.Items.Clear()
        lst_Nutzer.Items.AddRange(Nutzer.Keys.ToArray)
    End Sub

    Private Sub frm_LogIn_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        ' This is evaluated each time the form becomes visible, before a login can switch
        ' Einstellungen.LogIn on.
        flag_Hauptmenü_gesperrt = Not Einstellungen.LogIn
        lbl_Info_Login.Text = ""
        tb_Passwort.Clear()
        Nutzer_einlesen()
        ' An empty dictionary means either no file or no valid line in it.
        If Nutzer.Count = 0 Then lbl_Info_Login.Text = "Bitte legen Sie das Passwort für ADMIN fest."
    End Sub

    Private Sub btn_Anmelden_Click(sender As Object, e As EventArgs) Handles btn_Anmelden.Click
        ' Names are trimmed and upper-cased, so " admin" matches ADMIN. Passwords are compared
        ' exactly.
        Dim strName As String = UCase(Trim(tb_LoginName.Text))
        ' Beim ersten Einschalten gibt es noch keinen Nutzer: ADMIN legt hier sein Passwort fest.
        If Nutzer.Count = 0 And strName = "ADMIN" And tb_Passwort.Text <> "" Then
            ' The check below then compares against this same password, so the first ADMIN is
            ' logged in at once.
            Nutzer("ADMIN") = tb_Passwort.Text
            Nutzer_speichern()
        End If
        ' OrElse skips the dictionary lookup for an unknown name, which would otherwise throw.
        If Not Nutzer.ContainsKey(strName) OrElse Nutzer(strName) <> tb_Passwort.Text Then
            lbl_Info_Login.Text = "Login-Name oder Passwort ist falsch."
            tb_Passwort.Clear()
            Exit Sub
        End If
        ' While login is off, only ADMIN gets past this point, because a successful login below
        ' switches it on.
        If Not Einstellungen.LogIn And strName <> "ADMIN" Then
            lbl_Info_Login.Text = "Die Login-Funktion kann nur vom ""ADMIN"" eingeschaltet werden."
            Exit Sub
        End If

        strLoginNutzer = strName
        flag_Supernutzer = (strName = "ADMIN")
        ' Die Abmeldezeit und die Version schreibt Programmende in LoginDaten(maxLogin).
        If maxLogin < 0 OrElse LoginDaten(maxLogin).Nutzer <> "" Then
            maxLogin += 1
            ReDim Preserve LoginDaten(maxLogin)
        End If
        With LoginDaten(maxLogin)
            .Nutzer = strName
            ' The round trip through text keeps whole seconds only.
            .Login = CDate(DateTime.Now.ToString())
            .Version = strVersion
        End With

        ' The first successful login switches the function on, saves it and keeps the settings
        ' checkbox in step.
        If Not Einstellungen.LogIn Then
            Einstellungen.LogIn = True
            ClassProgs.Einstellungen_speichern()
            frm_Einstellungen.chk_LogIn.Checked = True
        End If

        ' ADMIN stays on the form to manage users, while every other user closes it.
        If flag_Supernutzer Then
            lbl_Info_Login.Text = "Angemeldet als ADMIN."
            lst_Nutzer.Items.Clear()
            lst_Nutzer.Items.AddRange(Nutzer.Keys.ToArray)
            grp_Nutzer.Visible = True
        Else
            Login_schließen()
        End If
    End Sub

    Private Sub btn_Abbrechen_Click(sender As Object, e As EventArgs) Handles btn_Abbrechen.Click
        ' Beim Start ohne gültige Anmeldung endet das Programm.
        If Einstellungen.LogIn And strLoginNutzer = "" Then End
        ' When the form was opened from the settings, the checkbox returns to the stored value.
        If flag_Hauptmenü_gesperrt Then frm_Einstellungen.chk_LogIn.Checked = Einstellungen.LogIn
        Login_schließen()
    End Sub

    Private Sub btn_Nutzer_speichern_Click(sender As Object, e As EventArgs) Handles btn_Nutzer_speichern.Click
        Dim strName As String = UCase(Trim(tb_NeuerNutzer.Text))
        ' A ";" in a name is refused because it separates name and password in the file. An
        ' existing name simply gets the new password.
        If strName = "" Or tb_NeuesPasswort.Text = "" Or strName.Contains(";") Then
            MsgBox("Bitte geben Sie einen Nutzer (ohne "";"") und ein Passwort ein.", vbInformation, strPI)
            Exit Sub
        End If
        Nutzer(strName) = tb_NeuesPasswort.Text
        Nutzer_speichern()
        tb_NeuerNutzer.Clear()
        tb_NeuesPasswort.Clear()
    End Sub

    Private Sub btn_Nutzer_löschen_Click(sender As Object, e As EventArgs) Handles btn_Nutzer_löschen.Click
        If lst_Nutzer.SelectedItem Is Nothing Then Exit Sub
        ' ADMIN is the only name that may switch login on, so it must remain.
        If lst_Nutzer.SelectedItem = "ADMIN" Then
            MsgBox("Der Nutzer ""ADMIN"" kann nicht gelöscht werden.", vbInformation, strPI)
            Exit Sub
        End If
        ' The removal is written to the file at once.
        Nutzer.Remove(lst_Nutzer.SelectedItem)
        Nutzer_speichern()
    End Sub

    ' Nur ADMIN sieht grp_Nutzer und kann die Login-Funktion wieder ausschalten.
    Private Sub btn_LogIn_ausschalten_Click(sender As Object, e As EventArgs) Handles btn_LogIn_ausschalten.Click
        If MsgBox("Soll die Login-Funktion ausgeschaltet werden?", vbQuestion + vbYesNo + vbDefaultButton2, strPA) = vbNo Then Exit Sub
        Einstellungen.LogIn = False
        ClassProgs.Einstellungen_speichern()
        frm_Einstellungen.chk_LogIn.Checked = False
        Login_schließen()
    End Sub

    Private Sub btn_zurück_Click(sender As Object, e As EventArgs) Handles btn_zurück.Click
        Login_schließen()
    End Sub

    Private Sub Login_schließen()
        grp_Nutzer.Visible = False
        tb_Passwort.Clear()
        Hide()
        ' The main menu is re-enabled only if it was locked when the form was shown.
        If flag_Hauptmenü_gesperrt Then frm_Hauptmenü.Enabled = True
    End Sub

End Class
