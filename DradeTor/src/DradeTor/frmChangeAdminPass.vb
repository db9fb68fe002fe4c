Option Compare Text

Namespace DradeTor
''' <summary>
''' Dialog that checks the current admin password and hands back a new salt and hash. The caller
''' reads NewPass and NewSalt only when ClosedSuccessfully is True.
''' </summary>
Public Class frmChangeAdminPass

    ''' <summary>
    ''' This holds the salted hash of the new password, never the typed text.
    ''' </summary>
    Public Property NewPass As String
    Public Property NewSalt As String
    Public Property ClosedSuccessfully As Boolean

    Private Sub txtoskCurrentPass_TextChanged(sender As Object, e As EventArgs) Handles txtoskCurrentPass.TextChanged
        txtoskCurrentPass.BackColor = Color.White 'change to normal backcolor now that user clicked on password box
        ' Text equal to JO() is left unfiltered.
        If txtoskCurrentPass.Text = Global.Support.AppStrings.JO() Then Return
        'variable to hold the allowable characters
        Dim AllowableChars As String = Global.Support.AppStrings.Lc()

        ' Under Option Compare Text, String.Contains still compares ordinally, so character case
        ' matters for the allowed set.
        Dim TracerChanged As Boolean = False
        'check entire string for accepting only allowable characters.
        For i = txtoskCurrentPass.Text.Length - 1 To 0 Step -1
            ' Walking from the end means removing index i leaves the lower indexes unchanged.
            ' Assigning Text below raises this handler again for the shortened string.
            Dim s As Char = txtoskCurrentPass.Text(i)
            If Not AllowableChars.Contains(CStr(s)) Then
                txtoskCurrentPass.Text = txtoskCurrentPass.Text.Remove(i, 1)
                TracerChanged = True
                Exit For
            End If
        Next
        'now that text is clean, set the position of the caret (ptr)
        If TracerChanged Then txtoskCurrentPass.SelectionStart = txtoskCurrentPass.Text.Length
    End Sub

    Private Sub txtoskNewPass_TextChanged(sender As Object, e As EventArgs) Handles txtoskNewPass.TextChanged
        txtoskNewPass.BackColor = Color.White 'change to normal backcolor now that user clicked on password box
        If txtoskNewPass.Text = Global.Support.AppStrings.JO() Then Return
        'variable to hold the allowable characters
        Dim AllowableChars As String = Global.Support.AppStrings.Lc()

        Dim TracerChanged As Boolean = False
        'check entire string for accepting only allowable characters.
        For i = txtoskNewPass.Text.Length - 1 To 0 Step -1
            Dim s As Char = txtoskNewPass.Text(i)
            If Not AllowableChars.Contains(CStr(s)) Then
                txtoskNewPass.Text = txtoskNewPass.Text.Remove(i, 1)
                TracerChanged = True
                Exit For
            End If
        Next
        'now that text is clean, set the position of the caret (ptr)
        If TracerChanged Then txtoskNewPass.SelectionStart = txtoskNewPass.Text.Length
    End Sub

    Private Sub txtoskNewPass2_TextChanged(sender As Object, e As EventArgs) Handles txtoskNewPass2.TextChanged
        txtoskNewPass2.BackColor = Color.White 'change to normal backcolor now that user clicked on password box
        If txtoskNewPass2.Text = Global.Support.AppStrings.JO() Then Return
        'variable to hold the allowable characters
        Dim AllowableChars As String = Global.Support.AppStrings.Lc()

        Dim TracerChanged As Boolean = False
        'check entire string for accepting only allowable characters.
        For i = txtoskNewPass2.Text.Length - 1 To 0 Step -1
            Dim s As Char = txtoskNewPass2.Text(i)
            If Not AllowableChars.Contains(CStr(s)) Then
                txtoskNewPass2.Text = txtoskNewPass2.Text.Remove(i, 1)
                TracerChanged = True
                Exit For
            End If
        Next
        'now that text is clean, set the position of the caret (ptr)
        If TracerChanged Then txtoskNewPass2.SelectionStart = txtoskNewPass2.Text.Length
    End Sub

    Private Sub btnChangeAdminPassSave_Click(sender As Object, e As EventArgs) Handles btnChangeAdminPassSave.Click

        ' Trim runs before the length check, the compare and the hashing, so surrounding spaces
        ' never count or get stored.
        Dim CurrentPass = txtoskCurrentPass.Text.Trim
        Dim NewPass1 = txtoskNewPass.Text.Trim
        Dim NewPass2 = txtoskNewPass2.Text.Trim

        'Make sure they typed 4 numbers or more
        If (CurrentPass.Length <= 3 Or NewPass1.Length <= 3 Or NewPass2.Length <= 3) Then
            ' Each entry must be at least 4 characters after trimming. For example, "123 " trims
            ' to 3 characters and is rejected.
            MessageBox.Show(Global.App.EventTextMapper.msgAdminPassMustBe4numbers)
            Exit Sub
        End If

        'Make sure new passswords match
        If (NewPass1 <> NewPass2) Then
            ' Option Compare Text makes this match case-insensitive, so "Abcd" and "abcd" count as
            ' equal.
            MessageBox.Show(Global.App.EventTextMapper.msgNewPasswordsDontMatch)
            Exit Sub
        End If

        'This checks to make sure they put in their correct current password before proceeding.
        'there is a backward compatible compare here. if AdminSalt = string empty,
        'use the old method of comparing passwords. If salt is anything other than string empty (salt exists), compare password
        'with the salt method.
        If (Global.App.EventTextMapper.MasterPanel1.AdminSalt = String.Empty) Then
            ' With no salt stored, AdminPasswordHashed is compared directly with the typed text.
            ' Option Compare Text makes this compare case-insensitive.
            If CurrentPass <> Global.App.EventTextMapper.MasterPanel1.AdminPasswordHashed Then
                MessageBox.Show(Global.App.EventTextMapper.msgWrongCurrentPass) : Exit Sub
            End If
        Else
            ' The stored hash is compared as text, and Option Compare Text also ignores case here.
            If (Encrypt.DoPasswordHashing(CurrentPass, Global.App.EventTextMapper.MasterPanel1.AdminSalt) <> Global.App.EventTextMapper.MasterPanel1.AdminPasswordHashed) Then
                MessageBox.Show(Global.App.EventTextMapper.msgWrongCurrentPass) : Exit Sub
            End If
        End If

        'build the new salt and password
        NewSalt = Encrypt.GenerateRandomString()
        ' A fresh salt is made on every save, so the old salt is never reused.
        NewPass = Encrypt.DoPasswordHashing(NewPass1, NewSalt)
        ' Set before Close so the caller sees the result once the dialog returns.
        ClosedSuccessfully = True
        Me.Close()

    End Sub

    Private Sub btnChangeAdminPassClose_Click(sender As Object, e As EventArgs) Handles btnChangeAdminPassClose.Click
        ' Closing without saving leaves NewPass and NewSalt as they were.
        ClosedSuccessfully = False
        Me.Close()
    End Sub

    Private Sub chkCurrentPassReveal_CheckedChanged(sender As Object, e As EventArgs) Handles chkCurrentPassReveal.CheckedChanged
        If (chkCurrentPassReveal.Checked) Then
            ' NullChar turns masking off and shows the text plainly.
            txtoskCurrentPass.PasswordChar = ControlChars.NullChar
        Else
            txtoskCurrentPass.PasswordChar = "•"c
        End If
    End Sub

    Private Sub chkNewPassReveal_CheckedChanged(sender As Object, e As EventArgs) Handles chkNewPassReveal.CheckedChanged
        If (chkNewPassReveal.Checked) Then
            txtoskNewPass.PasswordChar = ControlChars.NullChar
        Else
            txtoskNewPass.PasswordChar = "•"c
        End If
    End Sub

    Private Sub chkNewPass2Reveal_CheckedChanged(sender As Object, e As EventArgs) Handles chkNewPass2Reveal.CheckedChanged
        If (chkNewPass2Reveal.Checked) Then
            txtoskNewPass2.PasswordChar = ControlChars.NullChar
        Else
            txtoskNewPass2.PasswordChar = "•"c
        End If
    End Sub

    ''' <summary>
    ''' A language that matches none of the cases keeps the designer-set texts.
    ''' </summary>
    Private Sub HandleLanguage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'set language based upon the language selection
        Select Case Global.App.SettingsModule.Settings.Language
            Case Global.Support.AppStrings.LD() : LanguageEnglish()
            Case Global.Support.AppStrings.LanguageOption2() : LanguageGreek()
            Case Global.Support.AppStrings.LE() : LanguageNorwegian()
            Case Global.Support.AppStrings.LanguageOption4() : LanguageSwedish()
        End Select
    End Sub

    Private Sub LanguageEnglish()
        lblChangeAdminPassTitle.Text = Global.App.LocalizedStrings.changeAdminPassTitle
        lblCurrentPass.Text = Global.App.LocalizedStrings.currentPass
        lblNewPass.Text = Global.App.LocalizedStrings.newPass
        lblNewPass2.Text = Global.App.LocalizedStrings.ReEnternewPass
        btnChangeAdminPassSave.Text = Global.App.LocalizedStrings.save
    End Sub

    Private Sub LanguageGreek()
        lblChangeAdminPassTitle.Text = Global.App.GreekResources.changeAdminPassTitle
        lblCurrentPass.Text = Global.App.GreekResources.currentPass
        lblNewPass.Text = Global.App.GreekResources.newPass
        lblNewPass2.Text = Global.App.GreekResources.ReEnternewPass
        btnChangeAdminPassSave.Text = Global.App.GreekResources.save
    End Sub

    Private Sub LanguageNorwegian()
        lblChangeAdminPassTitle.Text = Global.App.NorwegianStrings.changeAdminPassTitle
        lblCurrentPass.Text = Global.App.NorwegianStrings.currentPass
        lblNewPass.Text = Global.App.NorwegianStrings.newPass
        lblNewPass2.Text = Global.App.NorwegianStrings.ReEnternewPass
        btnChangeAdminPassSave.Text = Global.App.NorwegianStrings.save
    End Sub

    Private Sub LanguageSwedish()
        lblChangeAdminPassTitle.Text = Global.App.SwedishStrings.changeAdminPassTitle
        lblCurrentPass.Text = Global.App.SwedishStrings.currentPass
        lblNewPass.Text = Global.App.SwedishStrings.newPass
        lblNewPass2.Text = Global.App.SwedishStrings.ReEnternewPass
        btnChangeAdminPassSave.Text = Global.App.SwedishStrings.save
    End Sub

End Class
End Namespace
