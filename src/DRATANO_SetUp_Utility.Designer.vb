<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DRATANO_SetUp_Utility
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Received = New System.Windows.Forms.TextBox()
        Me.ReceivedLabel = New System.Windows.Forms.Label()
        Me.COMPortsBox = New System.Windows.Forms.ComboBox()
        Me.ComPortLabel = New System.Windows.Forms.Label()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.SLAVE_ADD = New System.Windows.Forms.ComboBox()
        Me.Label_Slave_Add = New System.Windows.Forms.Label()
        Me.baudios_select = New System.Windows.Forms.ComboBox()
        Me.line_format_select = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Write_CT = New System.Windows.Forms.Button()
        Me.Write_ADD = New System.Windows.Forms.Button()
        Me.CT_Value = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Read_CT = New System.Windows.Forms.Button()
        Me.VL1 = New System.Windows.Forms.Label()
        Me.VL2 = New System.Windows.Forms.Label()
        Me.VL3 = New System.Windows.Forms.Label()
        Me.IL3 = New System.Windows.Forms.Label()
        Me.IL2 = New System.Windows.Forms.Label()
        Me.IL1 = New System.Windows.Forms.Label()
        Me.PW1 = New System.Windows.Forms.Label()
        Me.PW2 = New System.Windows.Forms.Label()
        Me.PW3 = New System.Windows.Forms.Label()
        Me.FP1 = New System.Windows.Forms.Label()
        Me.FP2 = New System.Windows.Forms.Label()
        Me.FP3 = New System.Windows.Forms.Label()
        Me.CT_rd = New System.Windows.Forms.Label()
        Me.RD_DZS310 = New System.Windows.Forms.Button()
        Me.SLAVE_ADD_NEW = New System.Windows.Forms.ComboBox()
        Me.Buscar_add = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Read_PT = New System.Windows.Forms.Button()
        Me.PT_rd = New System.Windows.Forms.Label()
        Me.PT_Value = New System.Windows.Forms.TextBox()
        Me.Write_PT = New System.Windows.Forms.Button()
        Me.Read_Wiring = New System.Windows.Forms.Button()
        Me.WR_Wiring = New System.Windows.Forms.Button()
        Me.WIRING_rd = New System.Windows.Forms.Label()
        Me.WIRING_NEW = New System.Windows.Forms.ComboBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Received
        '
        Me.Received.BackColor = System.Drawing.Color.Yellow
        Me.Received.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Received.Location = New System.Drawing.Point(5, 34)
        Me.Received.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Received.Multiline = True
        Me.Received.Name = "Received"
        Me.Received.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Received.Size = New System.Drawing.Size(445, 142)
        Me.Received.TabIndex = 1
        Me.Received.Tag = ""
        '
        'ReceivedLabel
        '
        Me.ReceivedLabel.BackColor = System.Drawing.Color.Yellow
        Me.ReceivedLabel.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReceivedLabel.Location = New System.Drawing.Point(5, 7)
        Me.ReceivedLabel.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ReceivedLabel.Name = "ReceivedLabel"
        Me.ReceivedLabel.Size = New System.Drawing.Size(100, 24)
        Me.ReceivedLabel.TabIndex = 4
        Me.ReceivedLabel.Text = "MONITOR"
        Me.ReceivedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'COMPortsBox
        '
        Me.COMPortsBox.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.COMPortsBox.FormattingEnabled = True
        Me.COMPortsBox.Location = New System.Drawing.Point(222, 7)
        Me.COMPortsBox.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.COMPortsBox.Name = "COMPortsBox"
        Me.COMPortsBox.Size = New System.Drawing.Size(79, 24)
        Me.COMPortsBox.TabIndex = 7
        '
        'ComPortLabel
        '
        Me.ComPortLabel.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.ComPortLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComPortLabel.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComPortLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ComPortLabel.Location = New System.Drawing.Point(136, 7)
        Me.ComPortLabel.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ComPortLabel.Name = "ComPortLabel"
        Me.ComPortLabel.Size = New System.Drawing.Size(80, 24)
        Me.ComPortLabel.TabIndex = 8
        Me.ComPortLabel.Text = "COM PORT"
        Me.ComPortLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ClearButton
        '
        Me.ClearButton.BackColor = System.Drawing.Color.Yellow
        Me.ClearButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ClearButton.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearButton.Location = New System.Drawing.Point(5, 179)
        Me.ClearButton.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(72, 23)
        Me.ClearButton.TabIndex = 9
        Me.ClearButton.Text = "CLEAR"
        Me.ClearButton.UseVisualStyleBackColor = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.Yellow
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveButton.Location = New System.Drawing.Point(85, 179)
        Me.SaveButton.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(72, 23)
        Me.SaveButton.TabIndex = 21
        Me.SaveButton.Text = "SAVE"
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'SLAVE_ADD
        '
        Me.SLAVE_ADD.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SLAVE_ADD.FormattingEnabled = True
        Me.SLAVE_ADD.Location = New System.Drawing.Point(100, 208)
        Me.SLAVE_ADD.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.SLAVE_ADD.Name = "SLAVE_ADD"
        Me.SLAVE_ADD.Size = New System.Drawing.Size(46, 24)
        Me.SLAVE_ADD.TabIndex = 202
        '
        'Label_Slave_Add
        '
        Me.Label_Slave_Add.BackColor = System.Drawing.Color.GreenYellow
        Me.Label_Slave_Add.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Slave_Add.Location = New System.Drawing.Point(5, 208)
        Me.Label_Slave_Add.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label_Slave_Add.Name = "Label_Slave_Add"
        Me.Label_Slave_Add.Size = New System.Drawing.Size(90, 24)
        Me.Label_Slave_Add.TabIndex = 205
        Me.Label_Slave_Add.Text = " ADDRESS"
        Me.Label_Slave_Add.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'baudios_select
        '
        Me.baudios_select.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.baudios_select.FormattingEnabled = True
        Me.baudios_select.Location = New System.Drawing.Point(310, 7)
        Me.baudios_select.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.baudios_select.Name = "baudios_select"
        Me.baudios_select.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.baudios_select.Size = New System.Drawing.Size(70, 24)
        Me.baudios_select.TabIndex = 210
        Me.baudios_select.Tag = ""
        Me.baudios_select.Text = "9600"
        '
        'line_format_select
        '
        Me.line_format_select.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.line_format_select.FormattingEnabled = True
        Me.line_format_select.Location = New System.Drawing.Point(398, 7)
        Me.line_format_select.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.line_format_select.Name = "line_format_select"
        Me.line_format_select.Size = New System.Drawing.Size(52, 24)
        Me.line_format_select.TabIndex = 217
        Me.line_format_select.Text = "8N1"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Location = New System.Drawing.Point(56, 317)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 24)
        Me.Label3.TabIndex = 235
        Me.Label3.Text = "V1:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Location = New System.Drawing.Point(56, 343)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 24)
        Me.Label4.TabIndex = 236
        Me.Label4.Text = "V2:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Location = New System.Drawing.Point(56, 369)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 24)
        Me.Label5.TabIndex = 237
        Me.Label5.Text = "V3:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Location = New System.Drawing.Point(147, 369)
        Me.Label8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 24)
        Me.Label8.TabIndex = 240
        Me.Label8.Text = "I3:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label9.Location = New System.Drawing.Point(147, 343)
        Me.Label9.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 24)
        Me.Label9.TabIndex = 239
        Me.Label9.Text = "I2:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Location = New System.Drawing.Point(147, 317)
        Me.Label10.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 24)
        Me.Label10.TabIndex = 238
        Me.Label10.Text = "I1:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Write_CT
        '
        Me.Write_CT.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Write_CT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Write_CT.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Write_CT.Location = New System.Drawing.Point(170, 235)
        Me.Write_CT.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Write_CT.Name = "Write_CT"
        Me.Write_CT.Size = New System.Drawing.Size(90, 23)
        Me.Write_CT.TabIndex = 242
        Me.Write_CT.Text = "WR CT"
        Me.Write_CT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Write_CT.UseVisualStyleBackColor = False
        '
        'Write_ADD
        '
        Me.Write_ADD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Write_ADD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Write_ADD.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Write_ADD.Location = New System.Drawing.Point(170, 208)
        Me.Write_ADD.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Write_ADD.Name = "Write_ADD"
        Me.Write_ADD.Size = New System.Drawing.Size(90, 23)
        Me.Write_ADD.TabIndex = 243
        Me.Write_ADD.Text = "WR ADD"
        Me.Write_ADD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Write_ADD.UseVisualStyleBackColor = False
        '
        'CT_Value
        '
        Me.CT_Value.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CT_Value.ForeColor = System.Drawing.Color.Black
        Me.CT_Value.Location = New System.Drawing.Point(265, 235)
        Me.CT_Value.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.CT_Value.Name = "CT_Value"
        Me.CT_Value.Size = New System.Drawing.Size(50, 22)
        Me.CT_Value.TabIndex = 245
        Me.CT_Value.TabStop = False
        Me.CT_Value.Text = "----"
        Me.CT_Value.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Location = New System.Drawing.Point(354, 369)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 24)
        Me.Label7.TabIndex = 248
        Me.Label7.Text = "FP3:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Location = New System.Drawing.Point(354, 343)
        Me.Label11.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 24)
        Me.Label11.TabIndex = 247
        Me.Label11.Text = "FP2:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Location = New System.Drawing.Point(354, 317)
        Me.Label12.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 24)
        Me.Label12.TabIndex = 246
        Me.Label12.Text = "FP1:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label26.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label26.Location = New System.Drawing.Point(238, 369)
        Me.Label26.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(42, 24)
        Me.Label26.TabIndex = 260
        Me.Label26.Text = "PW3:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label27.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label27.Location = New System.Drawing.Point(238, 343)
        Me.Label27.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(42, 24)
        Me.Label27.TabIndex = 259
        Me.Label27.Text = "PW2:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label28.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label28.Location = New System.Drawing.Point(238, 317)
        Me.Label28.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(42, 24)
        Me.Label28.TabIndex = 258
        Me.Label28.Text = "PW1:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Read_CT
        '
        Me.Read_CT.BackColor = System.Drawing.Color.GreenYellow
        Me.Read_CT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Read_CT.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Read_CT.Location = New System.Drawing.Point(5, 235)
        Me.Read_CT.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Read_CT.Name = "Read_CT"
        Me.Read_CT.Size = New System.Drawing.Size(90, 23)
        Me.Read_CT.TabIndex = 264
        Me.Read_CT.Text = "RD CT"
        Me.Read_CT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Read_CT.UseVisualStyleBackColor = False
        '
        'VL1
        '
        Me.VL1.BackColor = System.Drawing.Color.White
        Me.VL1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VL1.Location = New System.Drawing.Point(91, 317)
        Me.VL1.Name = "VL1"
        Me.VL1.Size = New System.Drawing.Size(52, 24)
        Me.VL1.TabIndex = 268
        Me.VL1.Text = "0"
        Me.VL1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'VL2
        '
        Me.VL2.BackColor = System.Drawing.Color.White
        Me.VL2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VL2.Location = New System.Drawing.Point(91, 343)
        Me.VL2.Name = "VL2"
        Me.VL2.Size = New System.Drawing.Size(52, 24)
        Me.VL2.TabIndex = 269
        Me.VL2.Text = "0"
        Me.VL2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'VL3
        '
        Me.VL3.BackColor = System.Drawing.Color.White
        Me.VL3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VL3.Location = New System.Drawing.Point(91, 369)
        Me.VL3.Name = "VL3"
        Me.VL3.Size = New System.Drawing.Size(52, 24)
        Me.VL3.TabIndex = 270
        Me.VL3.Text = "0"
        Me.VL3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'IL3
        '
        Me.IL3.BackColor = System.Drawing.Color.White
        Me.IL3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IL3.Location = New System.Drawing.Point(182, 369)
        Me.IL3.Name = "IL3"
        Me.IL3.Size = New System.Drawing.Size(52, 24)
        Me.IL3.TabIndex = 273
        Me.IL3.Text = "0"
        Me.IL3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'IL2
        '
        Me.IL2.BackColor = System.Drawing.Color.White
        Me.IL2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IL2.Location = New System.Drawing.Point(182, 343)
        Me.IL2.Name = "IL2"
        Me.IL2.Size = New System.Drawing.Size(52, 24)
        Me.IL2.TabIndex = 272
        Me.IL2.Text = "0"
        Me.IL2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'IL1
        '
        Me.IL1.BackColor = System.Drawing.Color.White
        Me.IL1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IL1.Location = New System.Drawing.Point(182, 317)
        Me.IL1.Name = "IL1"
        Me.IL1.Size = New System.Drawing.Size(52, 24)
        Me.IL1.TabIndex = 271
        Me.IL1.Text = "0"
        Me.IL1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PW1
        '
        Me.PW1.BackColor = System.Drawing.Color.White
        Me.PW1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PW1.Location = New System.Drawing.Point(282, 317)
        Me.PW1.Name = "PW1"
        Me.PW1.Size = New System.Drawing.Size(68, 24)
        Me.PW1.TabIndex = 274
        Me.PW1.Text = "0"
        Me.PW1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PW2
        '
        Me.PW2.BackColor = System.Drawing.Color.White
        Me.PW2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PW2.Location = New System.Drawing.Point(282, 343)
        Me.PW2.Name = "PW2"
        Me.PW2.Size = New System.Drawing.Size(68, 24)
        Me.PW2.TabIndex = 275
        Me.PW2.Text = "0"
        Me.PW2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PW3
        '
        Me.PW3.BackColor = System.Drawing.Color.White
        Me.PW3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PW3.Location = New System.Drawing.Point(282, 369)
        Me.PW3.Name = "PW3"
        Me.PW3.Size = New System.Drawing.Size(68, 24)
        Me.PW3.TabIndex = 276
        Me.PW3.Text = "0"
        Me.PW3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FP1
        '
        Me.FP1.BackColor = System.Drawing.Color.White
        Me.FP1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FP1.Location = New System.Drawing.Point(397, 317)
        Me.FP1.Name = "FP1"
        Me.FP1.Size = New System.Drawing.Size(52, 24)
        Me.FP1.TabIndex = 277
        Me.FP1.Tag = ""
        Me.FP1.Text = "0,00"
        Me.FP1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FP2
        '
        Me.FP2.BackColor = System.Drawing.Color.White
        Me.FP2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FP2.Location = New System.Drawing.Point(397, 343)
        Me.FP2.Name = "FP2"
        Me.FP2.Size = New System.Drawing.Size(52, 24)
        Me.FP2.TabIndex = 278
        Me.FP2.Text = "0,00"
        Me.FP2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FP3
        '
        Me.FP3.BackColor = System.Drawing.Color.White
        Me.FP3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FP3.Location = New System.Drawing.Point(397, 369)
        Me.FP3.Name = "FP3"
        Me.FP3.Size = New System.Drawing.Size(52, 24)
        Me.FP3.TabIndex = 279
        Me.FP3.Text = "0,00"
        Me.FP3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CT_rd
        '
        Me.CT_rd.BackColor = System.Drawing.Color.White
        Me.CT_rd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CT_rd.Location = New System.Drawing.Point(100, 235)
        Me.CT_rd.Name = "CT_rd"
        Me.CT_rd.Size = New System.Drawing.Size(46, 24)
        Me.CT_rd.TabIndex = 280
        Me.CT_rd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RD_DZS310
        '
        Me.RD_DZS310.BackColor = System.Drawing.Color.LightSkyBlue
        Me.RD_DZS310.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RD_DZS310.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RD_DZS310.Location = New System.Drawing.Point(4, 317)
        Me.RD_DZS310.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.RD_DZS310.Name = "RD_DZS310"
        Me.RD_DZS310.Size = New System.Drawing.Size(46, 76)
        Me.RD_DZS310.TabIndex = 282
        Me.RD_DZS310.Text = "RD DZS 310"
        Me.RD_DZS310.UseVisualStyleBackColor = False
        '
        'SLAVE_ADD_NEW
        '
        Me.SLAVE_ADD_NEW.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SLAVE_ADD_NEW.FormattingEnabled = True
        Me.SLAVE_ADD_NEW.Location = New System.Drawing.Point(265, 208)
        Me.SLAVE_ADD_NEW.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.SLAVE_ADD_NEW.Name = "SLAVE_ADD_NEW"
        Me.SLAVE_ADD_NEW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SLAVE_ADD_NEW.Size = New System.Drawing.Size(50, 24)
        Me.SLAVE_ADD_NEW.TabIndex = 283
        '
        'Buscar_add
        '
        Me.Buscar_add.BackColor = System.Drawing.Color.LimeGreen
        Me.Buscar_add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Buscar_add.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buscar_add.Location = New System.Drawing.Point(330, 208)
        Me.Buscar_add.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Buscar_add.Name = "Buscar_add"
        Me.Buscar_add.Size = New System.Drawing.Size(120, 23)
        Me.Buscar_add.TabIndex = 284
        Me.Buscar_add.Text = "FIND ADD"
        Me.Buscar_add.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = My.Resources.Resources.DZS310_3_adj_crop
        Me.PictureBox1.Location = New System.Drawing.Point(455, 7)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(138, 386)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 285
        Me.PictureBox1.TabStop = False
        '
        'Read_PT
        '
        Me.Read_PT.BackColor = System.Drawing.Color.GreenYellow
        Me.Read_PT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Read_PT.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Read_PT.Location = New System.Drawing.Point(5, 263)
        Me.Read_PT.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Read_PT.Name = "Read_PT"
        Me.Read_PT.Size = New System.Drawing.Size(90, 23)
        Me.Read_PT.TabIndex = 286
        Me.Read_PT.Text = "RD PT"
        Me.Read_PT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Read_PT.UseVisualStyleBackColor = False
        '
        'PT_rd
        '
        Me.PT_rd.BackColor = System.Drawing.Color.White
        Me.PT_rd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PT_rd.Location = New System.Drawing.Point(100, 262)
        Me.PT_rd.Name = "PT_rd"
        Me.PT_rd.Size = New System.Drawing.Size(46, 24)
        Me.PT_rd.TabIndex = 287
        Me.PT_rd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PT_Value
        '
        Me.PT_Value.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PT_Value.ForeColor = System.Drawing.Color.Black
        Me.PT_Value.Location = New System.Drawing.Point(265, 263)
        Me.PT_Value.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.PT_Value.Name = "PT_Value"
        Me.PT_Value.Size = New System.Drawing.Size(50, 22)
        Me.PT_Value.TabIndex = 288
        Me.PT_Value.TabStop = False
        Me.PT_Value.Text = "----"
        Me.PT_Value.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Write_PT
        '
        Me.Write_PT.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Write_PT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Write_PT.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Write_PT.Location = New System.Drawing.Point(170, 263)
        Me.Write_PT.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Write_PT.Name = "Write_PT"
        Me.Write_PT.Size = New System.Drawing.Size(90, 23)
        Me.Write_PT.TabIndex = 289
        Me.Write_PT.Text = "WR PT"
        Me.Write_PT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Write_PT.UseVisualStyleBackColor = False
        '
        'Read_Wiring
        '
        Me.Read_Wiring.BackColor = System.Drawing.Color.GreenYellow
        Me.Read_Wiring.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Read_Wiring.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Read_Wiring.Location = New System.Drawing.Point(4, 290)
        Me.Read_Wiring.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Read_Wiring.Name = "Read_Wiring"
        Me.Read_Wiring.Size = New System.Drawing.Size(90, 23)
        Me.Read_Wiring.TabIndex = 290
        Me.Read_Wiring.Text = "RD WIRING"
        Me.Read_Wiring.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Read_Wiring.UseVisualStyleBackColor = False
        '
        'WR_Wiring
        '
        Me.WR_Wiring.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.WR_Wiring.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WR_Wiring.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WR_Wiring.Location = New System.Drawing.Point(170, 290)
        Me.WR_Wiring.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.WR_Wiring.Name = "WR_Wiring"
        Me.WR_Wiring.Size = New System.Drawing.Size(90, 23)
        Me.WR_Wiring.TabIndex = 291
        Me.WR_Wiring.Text = "WR WIRING"
        Me.WR_Wiring.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.WR_Wiring.UseVisualStyleBackColor = False
        '
        'WIRING_rd
        '
        Me.WIRING_rd.BackColor = System.Drawing.Color.White
        Me.WIRING_rd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WIRING_rd.Location = New System.Drawing.Point(100, 289)
        Me.WIRING_rd.Name = "WIRING_rd"
        Me.WIRING_rd.Size = New System.Drawing.Size(46, 24)
        Me.WIRING_rd.TabIndex = 292
        Me.WIRING_rd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WIRING_NEW
        '
        Me.WIRING_NEW.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.WIRING_NEW.FormattingEnabled = True
        Me.WIRING_NEW.Location = New System.Drawing.Point(265, 289)
        Me.WIRING_NEW.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.WIRING_NEW.Name = "WIRING_NEW"
        Me.WIRING_NEW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WIRING_NEW.Size = New System.Drawing.Size(50, 24)
        Me.WIRING_NEW.TabIndex = 293
        '
        'DRATANO_SetUp_Utility
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(598, 397)
        Me.Controls.Add(Me.WIRING_NEW)
        Me.Controls.Add(Me.WIRING_rd)
        Me.Controls.Add(Me.WR_Wiring)
        Me.Controls.Add(Me.Read_Wiring)
        Me.Controls.Add(Me.Write_PT)
        Me.Controls.Add(Me.PT_Value)
        Me.Controls.Add(Me.PT_rd)
        Me.Controls.Add(Me.Read_PT)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Buscar_add)
        Me.Controls.Add(Me.SLAVE_ADD_NEW)
        Me.Controls.Add(Me.RD_DZS310)
        Me.Controls.Add(Me.CT_rd)
        Me.Controls.Add(Me.FP3)
        Me.Controls.Add(Me.FP2)
        Me.Controls.Add(Me.FP1)
        Me.Controls.Add(Me.PW3)
        Me.Controls.Add(Me.PW2)
        Me.Controls.Add(Me.PW1)
        Me.Controls.Add(Me.IL3)
        Me.Controls.Add(Me.IL2)
        Me.Controls.Add(Me.IL1)
        Me.Controls.Add(Me.VL3)
        Me.Controls.Add(Me.VL2)
        Me.Controls.Add(Me.VL1)
        Me.Controls.Add(Me.Read_CT)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.CT_Value)
        Me.Controls.Add(Me.Write_ADD)
        Me.Controls.Add(Me.Write_CT)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.line_format_select)
        Me.Controls.Add(Me.baudios_select)
        Me.Controls.Add(Me.Label_Slave_Add)
        Me.Controls.Add(Me.SLAVE_ADD)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.ClearButton)
        Me.Controls.Add(Me.ComPortLabel)
        Me.Controls.Add(Me.COMPortsBox)
        Me.Controls.Add(Me.ReceivedLabel)
        Me.Controls.Add(Me.Received)
        Me.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Name = "DRATANO_SetUp_Utility"
        Me.Text = "     DZS310 MODBUS TESTER V1.2"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Received As System.Windows.Forms.TextBox
    Friend WithEvents ReceivedLabel As System.Windows.Forms.Label
    Friend WithEvents COMPortsBox As System.Windows.Forms.ComboBox
    Friend WithEvents ComPortLabel As System.Windows.Forms.Label
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents SLAVE_ADD As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Slave_Add As System.Windows.Forms.Label
    Friend WithEvents baudios_select As System.Windows.Forms.ComboBox
    Friend WithEvents line_format_select As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Write_CT As System.Windows.Forms.Button
    Friend WithEvents Write_ADD As System.Windows.Forms.Button
    Friend WithEvents CT_Value As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Read_CT As System.Windows.Forms.Button
    Friend WithEvents VL1 As System.Windows.Forms.Label
    Friend WithEvents VL2 As System.Windows.Forms.Label
    Friend WithEvents VL3 As System.Windows.Forms.Label
    Friend WithEvents IL3 As System.Windows.Forms.Label
    Friend WithEvents IL2 As System.Windows.Forms.Label
    Friend WithEvents IL1 As System.Windows.Forms.Label
    Friend WithEvents PW1 As System.Windows.Forms.Label
    Friend WithEvents PW2 As System.Windows.Forms.Label
    Friend WithEvents PW3 As System.Windows.Forms.Label
    Friend WithEvents FP1 As System.Windows.Forms.Label
    Friend WithEvents FP2 As System.Windows.Forms.Label
    Friend WithEvents FP3 As System.Windows.Forms.Label
    Friend WithEvents CT_rd As System.Windows.Forms.Label
    Friend WithEvents RD_DZS310 As System.Windows.Forms.Button
    Friend WithEvents SLAVE_ADD_NEW As System.Windows.Forms.ComboBox
    Friend WithEvents Buscar_add As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Read_PT As System.Windows.Forms.Button
    Friend WithEvents PT_rd As System.Windows.Forms.Label
    Friend WithEvents PT_Value As System.Windows.Forms.TextBox
    Friend WithEvents Write_PT As System.Windows.Forms.Button
    Friend WithEvents Read_Wiring As System.Windows.Forms.Button
    Friend WithEvents WR_Wiring As System.Windows.Forms.Button
    Friend WithEvents WIRING_rd As System.Windows.Forms.Label
    Friend WithEvents WIRING_NEW As System.Windows.Forms.ComboBox
End Class
