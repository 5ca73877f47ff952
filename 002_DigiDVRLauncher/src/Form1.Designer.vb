<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Button1 = New Button()
        btnOk = New Button()
        Label1 = New Label()
        FolderBrowserDialog1 = New FolderBrowserDialog()
        Label2 = New Label()
        nudID = New NumericUpDown()
        txtProjectFolder = New TextBox()
        CType(nudID, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' Button1
        ' 
        Button1.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Button1.Location = New Point(379, 36)
        Button1.Name = "Button1"
        Button1.Size = New Size(66, 26)
        Button1.TabIndex = 1
        Button1.Text = "&Browse"
        Button1.UseVisualStyleBackColor = True
        ' 
        ' btnOk
        ' 
        btnOk.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnOk.Location = New Point(276, 80)
        btnOk.Name = "btnOk"
        btnOk.Size = New Size(169, 42)
        btnOk.TabIndex = 3
        btnOk.Text = "&Run"
        btnOk.UseVisualStyleBackColor = True
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label1.Location = New Point(12, 19)
        Label1.Name = "Label1"
        Label1.Size = New Size(90, 16)
        Label1.TabIndex = 3
        Label1.Text = "Project folder:"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label2.Location = New Point(12, 92)
        Label2.Name = "Label2"
        Label2.Size = New Size(78, 16)
        Label2.TabIndex = 5
        Label2.Text = "Follower ID:"
        ' 
        ' nudID
        ' 
        nudID.DataBindings.Add(New Binding("Value", My.MySettings.Default, "ID", True, DataSourceUpdateMode.OnPropertyChanged))
        nudID.Font = New Font("Microsoft Sans Serif", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        nudID.Location = New Point(93, 85)
        nudID.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        nudID.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        nudID.Name = "nudID"
        nudID.Size = New Size(57, 29)
        nudID.TabIndex = 2
        nudID.TextAlign = HorizontalAlignment.Center
        nudID.Value = My.MySettings.Default.ID
        ' 
        ' txtProjectFolder
        ' 
        txtProjectFolder.DataBindings.Add(New Binding("Text", My.MySettings.Default, "LastProjectFolder", True, DataSourceUpdateMode.OnPropertyChanged))
        txtProjectFolder.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtProjectFolder.Location = New Point(12, 38)
        txtProjectFolder.Name = "txtProjectFolder"
        txtProjectFolder.ReadOnly = True
        txtProjectFolder.ShortcutsEnabled = False
        txtProjectFolder.Size = New Size(354, 22)
        txtProjectFolder.TabIndex = 0
        txtProjectFolder.TabStop = False
        txtProjectFolder.Text = My.MySettings.Default.LastProjectFolder
        txtProjectFolder.WordWrap = False
        ' 
        ' Form1
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(464, 148)
        Controls.Add(Label2)
        Controls.Add(nudID)
        Controls.Add(Label1)
        Controls.Add(btnOk)
        Controls.Add(Button1)
        Controls.Add(txtProjectFolder)
        FormBorderStyle = FormBorderStyle.FixedSingle
        Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        MaximizeBox = False
        Name = "Form1"
        Opacity = 0.9R
        Text = "DigiDVR Follower"
        CType(nudID, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents txtProjectFolder As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents btnOk As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents nudID As NumericUpDown
    Friend WithEvents Label2 As Label

End Class
