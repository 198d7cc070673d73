<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Settings
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Settings))
        Me.grb_Bitrate = New System.Windows.Forms.GroupBox()
        Me.cmb_Baudrate = New System.Windows.Forms.ComboBox()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btn_Ok = New System.Windows.Forms.Button()
        Me.grb_Bitrate.SuspendLayout()
        Me.SuspendLayout()
        '
        'grb_Bitrate
        '
        Me.grb_Bitrate.Controls.Add(Me.cmb_Baudrate)
        Me.grb_Bitrate.Controls.Add(Me.btnApply)
        Me.grb_Bitrate.Location = New System.Drawing.Point(9, 12)
        Me.grb_Bitrate.Name = "grb_Bitrate"
        Me.grb_Bitrate.Size = New System.Drawing.Size(280, 60)
        Me.grb_Bitrate.TabIndex = 0
        Me.grb_Bitrate.TabStop = False
        Me.grb_Bitrate.Text = "Bit Rate"
        '
        'cmb_Baudrate
        '
        Me.cmb_Baudrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Baudrate.FormattingEnabled = True
        Me.cmb_Baudrate.Items.AddRange(New Object() {"125K", "250K", "500K"})
        Me.cmb_Baudrate.Location = New System.Drawing.Point(6, 21)
        Me.cmb_Baudrate.Name = "cmb_Baudrate"
        Me.cmb_Baudrate.Size = New System.Drawing.Size(174, 24)
        Me.cmb_Baudrate.TabIndex = 0
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(194, 18)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 30)
        Me.btnApply.TabIndex = 1
        Me.btnApply.Text = "&Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btn_Ok
        '
        Me.btn_Ok.Location = New System.Drawing.Point(114, 82)
        Me.btn_Ok.Name = "btn_Ok"
        Me.btn_Ok.Size = New System.Drawing.Size(75, 30)
        Me.btn_Ok.TabIndex = 1
        Me.btn_Ok.Text = "&Ok"
        Me.btn_Ok.UseVisualStyleBackColor = True
        '
        'frm_Settings
        '
        Me.AcceptButton = Me.btn_Ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(298, 124)
        Me.Controls.Add(Me.btn_Ok)
        Me.Controls.Add(Me.grb_Bitrate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_Settings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        Me.grb_Bitrate.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grb_Bitrate As GroupBox
    Friend WithEvents cmb_Baudrate As ComboBox
    Friend WithEvents btn_Ok As Button
    Public WithEvents btnApply As Button
End Class
