<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.btnDeterminarConexion = New System.Windows.Forms.Button
        Me.btnConectar = New System.Windows.Forms.Button
        Me.btnEnviarDato = New System.Windows.Forms.Button
        Me.cboPuertos = New System.Windows.Forms.ComboBox
        Me.txtBufferIn = New System.Windows.Forms.TextBox
        Me.tmrTimer = New System.Windows.Forms.Timer(Me.components)
        Me.spPuertos = New System.IO.Ports.SerialPort(Me.components)
        Me.btnRightOff = New System.Windows.Forms.Button
        Me.btnAllOn = New System.Windows.Forms.Button
        Me.LogoRalmeBex = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Totaltimes = New System.Windows.Forms.TextBox
        Me.NPictures = New System.Windows.Forms.TextBox
        CType(Me.LogoRalmeBex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnDeterminarConexion
        '
        Me.btnDeterminarConexion.ForeColor = System.Drawing.Color.Black
        Me.btnDeterminarConexion.Location = New System.Drawing.Point(6, 19)
        Me.btnDeterminarConexion.Name = "btnDeterminarConexion"
        Me.btnDeterminarConexion.Size = New System.Drawing.Size(80, 23)
        Me.btnDeterminarConexion.TabIndex = 0
        Me.btnDeterminarConexion.Text = "Search Ports"
        Me.btnDeterminarConexion.UseVisualStyleBackColor = True
        '
        'btnConectar
        '
        Me.btnConectar.ForeColor = System.Drawing.Color.Black
        Me.btnConectar.Location = New System.Drawing.Point(6, 59)
        Me.btnConectar.Name = "btnConectar"
        Me.btnConectar.Size = New System.Drawing.Size(80, 23)
        Me.btnConectar.TabIndex = 1
        Me.btnConectar.Text = "Connect"
        Me.btnConectar.UseVisualStyleBackColor = True
        '
        'btnEnviarDato
        '
        Me.btnEnviarDato.ForeColor = System.Drawing.Color.Black
        Me.btnEnviarDato.Location = New System.Drawing.Point(6, 19)
        Me.btnEnviarDato.Name = "btnEnviarDato"
        Me.btnEnviarDato.Size = New System.Drawing.Size(92, 23)
        Me.btnEnviarDato.TabIndex = 2
        Me.btnEnviarDato.Text = "On"
        Me.btnEnviarDato.UseVisualStyleBackColor = True
        '
        'cboPuertos
        '
        Me.cboPuertos.FormattingEnabled = True
        Me.cboPuertos.Location = New System.Drawing.Point(104, 21)
        Me.cboPuertos.Name = "cboPuertos"
        Me.cboPuertos.Size = New System.Drawing.Size(92, 21)
        Me.cboPuertos.TabIndex = 3
        '
        'txtBufferIn
        '
        Me.txtBufferIn.Location = New System.Drawing.Point(104, 61)
        Me.txtBufferIn.Name = "txtBufferIn"
        Me.txtBufferIn.Size = New System.Drawing.Size(92, 20)
        Me.txtBufferIn.TabIndex = 5
        '
        'tmrTimer
        '
        Me.tmrTimer.Interval = 10
        '
        'btnRightOff
        '
        Me.btnRightOff.ForeColor = System.Drawing.Color.Black
        Me.btnRightOff.Location = New System.Drawing.Point(107, 19)
        Me.btnRightOff.Name = "btnRightOff"
        Me.btnRightOff.Size = New System.Drawing.Size(89, 23)
        Me.btnRightOff.TabIndex = 6
        Me.btnRightOff.Text = "Off"
        Me.btnRightOff.UseVisualStyleBackColor = True
        '
        'btnAllOn
        '
        Me.btnAllOn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnAllOn.Location = New System.Drawing.Point(107, 16)
        Me.btnAllOn.Name = "btnAllOn"
        Me.btnAllOn.Size = New System.Drawing.Size(89, 23)
        Me.btnAllOn.TabIndex = 21
        Me.btnAllOn.Text = "Capture"
        Me.btnAllOn.UseVisualStyleBackColor = True
        '
        'LogoRalmeBex
        '
        Me.LogoRalmeBex.Image = CType(resources.GetObject("LogoRalmeBex.Image"), System.Drawing.Image)
        Me.LogoRalmeBex.InitialImage = Nothing
        Me.LogoRalmeBex.Location = New System.Drawing.Point(12, 12)
        Me.LogoRalmeBex.Name = "LogoRalmeBex"
        Me.LogoRalmeBex.Size = New System.Drawing.Size(206, 95)
        Me.LogoRalmeBex.TabIndex = 23
        Me.LogoRalmeBex.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Black
        Me.GroupBox1.Controls.Add(Me.btnEnviarDato)
        Me.GroupBox1.Controls.Add(Me.btnRightOff)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(12, 123)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(207, 52)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Motor"
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.Color.Black
        Me.GroupBox10.Controls.Add(Me.btnDeterminarConexion)
        Me.GroupBox10.Controls.Add(Me.btnConectar)
        Me.GroupBox10.Controls.Add(Me.cboPuertos)
        Me.GroupBox10.Controls.Add(Me.txtBufferIn)
        Me.GroupBox10.ForeColor = System.Drawing.Color.White
        Me.GroupBox10.Location = New System.Drawing.Point(12, 278)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(207, 97)
        Me.GroupBox10.TabIndex = 32
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "USB"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Black
        Me.GroupBox2.Controls.Add(Me.Totaltimes)
        Me.GroupBox2.Controls.Add(Me.NPictures)
        Me.GroupBox2.Controls.Add(Me.btnAllOn)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(12, 181)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(207, 91)
        Me.GroupBox2.TabIndex = 26
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Pictures / Time"
        '
        'Totaltimes
        '
        Me.Totaltimes.Location = New System.Drawing.Point(6, 52)
        Me.Totaltimes.Name = "Totaltimes"
        Me.Totaltimes.Size = New System.Drawing.Size(92, 20)
        Me.Totaltimes.TabIndex = 22
        '
        'NPictures
        '
        Me.NPictures.Location = New System.Drawing.Point(6, 16)
        Me.NPictures.Name = "NPictures"
        Me.NPictures.Size = New System.Drawing.Size(92, 20)
        Me.NPictures.TabIndex = 6
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ClientSize = New System.Drawing.Size(233, 388)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.LogoRalmeBex)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Tech 360"
        CType(Me.LogoRalmeBex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnDeterminarConexion As System.Windows.Forms.Button
    Friend WithEvents btnConectar As System.Windows.Forms.Button
    Friend WithEvents btnEnviarDato As System.Windows.Forms.Button
    Friend WithEvents cboPuertos As System.Windows.Forms.ComboBox
    Friend WithEvents txtBufferIn As System.Windows.Forms.TextBox
    Friend WithEvents spPuertos As System.IO.Ports.SerialPort
    Friend WithEvents btnRightOff As System.Windows.Forms.Button
    Friend WithEvents btnAllOn As System.Windows.Forms.Button
    Friend WithEvents LogoRalmeBex As System.Windows.Forms.PictureBox
    Friend WithEvents tmrTimer As System.Windows.Forms.Timer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents NPictures As System.Windows.Forms.TextBox
    Friend WithEvents Totaltimes As System.Windows.Forms.TextBox

End Class
