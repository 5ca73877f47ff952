''' <summary>
''' Lets the user edit the settings of the UserControl1 held in LBL. On load, the form's controls
''' are filled from LBL, and a radio button is selected to match LBL.Tipo. Apply copies the controls
''' back to LBL, and both the Apply and OK buttons run it. Editing the fixed text, choosing a data
''' key or loading a logo selects the matching radio button.
''' </summary>
Public Class EditDialog

    ''' <summary>
    ''' Every change goes to this instance, so a control assigned here before the dialog opens is
    ''' the one edited.
    ''' </summary>
    Public LBL As New UserControl1

    Private Sub EditDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The loop runs over a copy of myBucket, and the "None" key is left out of the list.
        For Each entry As KeyValuePair(Of String, String) In New Dictionary(Of String, String)(LBL.myBucket)
            If entry.Key <> "None" Then cmbDati.Items.Add(entry.Key)
        Next

        ' Setting these values can raise the change handlers below, which select a radio button or
        ' write StartChar and LenChars back to LBL. The Select Case runs last so the radio button
        ' matches LBL.Tipo.
        cmbDati.Text = LBL.DataKey
        txtFixed.Text = LBL.FixedText
        txtPrefix.Text = LBL.Prefix
        nudStartChar.Value = LBL.StartChar
        nudLenChars.Value = LBL.LenChars
        chkEnabled.Checked = LBL.Enabled
        cmbAlignment.SelectedIndex = LBL.StringAlignment
        nudFontSize.Value = LBL.FontSizeCustom
        chkCustomFont.Checked = LBL.BoolFontCustom

        Select Case LBL.Tipo
            Case UserControl1.Tipologia.FixedText
                RadioButton1.Checked = True
            Case UserControl1.Tipologia.Data
                RadioButton2.Checked = True
            Case UserControl1.Tipologia.Logo
                RadioButton3.Checked = True

        End Select

    End Sub


    Private Sub Apply()
        LBL.Enabled = chkEnabled.Checked
        LBL.StringAlignment = cmbAlignment.SelectedIndex

        ' GoTo skips the remaining checks. If no radio button is selected, Tipo keeps its current
        ' value.
        If RadioButton1.Checked Then LBL.Tipo = UserControl1.Tipologia.FixedText : GoTo Continua
        If RadioButton2.Checked Then LBL.Tipo = UserControl1.Tipologia.Data : GoTo Continua
        If RadioButton3.Checked Then LBL.Tipo = UserControl1.Tipologia.Logo : GoTo Continua


Continua:
        LBL.FixedText = txtFixed.Text
        LBL.DataKey = cmbDati.Text
        LBL.Prefix = txtPrefix.Text
        LBL.StartChar = nudStartChar.Value
        LBL.LenChars = nudLenChars.Value
        LBL.FontSizeCustom = nudFontSize.Value
        LBL.BoolFontCustom = chkCustomFont.Checked


    End Sub

    Private Sub BtnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        Apply()

    End Sub

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Apply()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub BtnLoadLogo_Click(sender As Object, e As EventArgs) Handles btnLoadLogo.Click

        ' An empty logo path starts browsing in the application folder. Otherwise browsing starts
        ' in the folder of the current logo.
        If LBL.Logo = "" Then
            OpenFileDialog1.InitialDirectory = Application.StartupPath
        Else
            OpenFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(LBL.Logo)
        End If

        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "Browse image file"

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                ' LBL keeps its old path if the file is not a readable image.
                LBL.Logo = OpenFileDialog1.FileName
                ' The old image is disposed only after the new one is shown. If FromFile throws,
                ' the PictureBox keeps its old image.
                Dim old As Image = PictureBox1.Image
                PictureBox1.Image = Image.FromFile(LBL.Logo)
                If old IsNot Nothing Then old.Dispose()
                RadioButton3.Checked = True
            Catch exc As Exception
                MessageBox.Show("Cannot read file from disk. " + exc.Message)
            End Try
        End If

    End Sub

    Private Sub cmbDati_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDati.SelectedIndexChanged
        RadioButton2.Checked = True
    End Sub

    Private Sub txtFixed_TextChanged(sender As Object, e As EventArgs) Handles txtFixed.TextChanged
        RadioButton1.Checked = True
    End Sub

    ''' <summary>
    ''' This writes to LBL at once, so the value still changes if the dialog is cancelled.
    ''' </summary>
    Private Sub nudStartChar_ValueChanged(sender As Object, e As EventArgs) Handles nudStartChar.ValueChanged
        LBL.StartChar = nudStartChar.Value
    End Sub

    Private Sub nudLenChars_ValueChanged(sender As Object, e As EventArgs) Handles nudLenChars.ValueChanged
        LBL.LenChars = nudLenChars.Value
    End Sub

End Class
