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

    'Controls
    Private btnAbsoluteZero As Button
    Private btnCtoKf, btnKtoCf, btnFtoCk, btnCtoF, btnFtoC, btnConvertAny, btnShowHistory As Button
    Private txtCelsius, txtFahrenheit, txtKelvin As TextBox
    Private lblResult As Label
    Private txtHistory As TextBox
    Private rbCelsius, rbFahrenheit, rbKelvin As RadioButton
    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        btnAbsoluteZero = New Button()
        txtCelsius = New TextBox()
        txtFahrenheit = New TextBox()
        txtKelvin = New TextBox()
        SuspendLayout()
        ' 
        ' Buttons
        ' 
        btnAbsoluteZero.Location = New Point(12, 12)
        btnAbsoluteZero.Name = "btnAbsoluteZero"
        btnAbsoluteZero.Size = New Size(150, 30)
        btnAbsoluteZero.TabIndex = 0
        btnAbsoluteZero.Text = "Absolute Zero Info"
        btnAbsoluteZero.UseVisualStyleBackColor = True
        Controls.Add(btnAbsoluteZero)
        ' 
        ' TextBoxes for input
        ' 
        txtCelsius.Location = New Point(70, 60)
        txtCelsius.Name = "txtCelsius"
        txtCelsius.Size = New Size(80, 20)
        Controls.Add(txtCelsius)

        Dim lblC As New Label With {.Location = New Point(12, 63), .Size = New Size(50, 15), .Text = "Celsius:"}
        Controls.Add(lblC)

        txtFahrenheit.Location = New Point(70, 90)
        txtFahrenheit.Name = "txtFahrenheit"
        txtFahrenheit.Size = New Size(80, 20)
        Controls.Add(txtFahrenheit)

        Dim lblF As New Label With {.Location = New Point(12, 93), .Size = New Size(50, 15), .Text = "Fahrenheit:"}
        Controls.Add(lblF)

        txtKelvin.Location = New Point(70, 120)
        txtKelvin.Name = "txtKelvin"
        txtKelvin.Size = New Size(80, 20)
        Controls.Add(txtKelvin)

        Dim lblK As New Label With {.Location = New Point(12, 123), .Size = New Size(50, 15), .Text = "Kelvin:"}

        Controls.Add(lblK)
        ' 
        ' Conversion Buttons
        ' 
        btnCtoF = New Button() With {.Location = New Point(170, 60), .Size = New Size(100, 25), .Text = "C to F"}
        Controls.Add(btnCtoF)

        btnFtoC = New Button() With {.Location = New Point(170, 90), .Size = New Size(100, 25), .Text = "F to C"}
        Controls.Add(btnFtoC)

        btnCtoKf = New Button() With {.Location = New Point(170, 120), .Size = New Size(100, 25), .Text = "C to K"}
        Controls.Add(btnCtoKf)

        btnKtoCf = New Button() With {.Location = New Point(276, 60), .Size = New Size(100, 25), .Text = "K to C"}
        Controls.Add(btnKtoCf)

        btnFtoCk = New Button() With {.Location = New Point(276, 90), .Size = New Size(100, 25), .Text = "F to K"}
        Controls.Add(btnFtoCk)

        btnConvertAny = New Button() With {.Location = New Point(276, 120), .Size = New Size(100, 25), .Text = "Convert Any"}

        Controls.Add(btnConvertAny)
        ' 
        ' RadioButtons for Unit Selection
        ' 
        rbCelsius = New RadioButton() With {.Location = New Point(12, 150), .Size = New Size(70, 20), .Text = "Celsius"}
        Controls.Add(rbCelsius)

        rbFahrenheit = New RadioButton() With {.Location = New Point(100, 150), .Size = New Size(80, 20), .Text = "Fahrenheit"}
        Controls.Add(rbFahrenheit)

        rbKelvin = New RadioButton() With {.Location = New Point(200, 150), .Size = New Size(70, 20), .Text = "Kelvin"}
        Controls.Add(rbKelvin)
        ' 
        ' Result Label
        ' 
        lblResult = New Label() With {.Location = New Point(12, 180), .Size = New Size(400, 40), .Text = "Result will appear here..."}

        Controls.Add(lblResult)
        ' 
        ' History Button and Output
        ' 
        btnShowHistory = New Button() With {.Location = New Point(12, 230), .Size = New Size(150, 30), .Text = "Show History"}

        Controls.Add(btnShowHistory)

        txtHistory = New TextBox() With {.Location = New Point(170, 230), .Size = New Size(310, 150), .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical}
        Controls.Add(txtHistory)
        ' 
        ' Form settings
        ' 
        Width = 550
        Height = 475
        StartPosition = FormStartPosition.CenterScreen
        ResumeLayout(False)
        PerformLayout()

        AddHandler btnAbsoluteZero.Click, AddressOf btnAbsoluteZero_Click
        AddHandler btnCtoKf.Click, AddressOf btnCtoKf_Click
        AddHandler btnKtoCf.Click, AddressOf btnKtoCf_Click
        AddHandler btnFtoCk.Click, AddressOf btnFtoCk_Click
        AddHandler btnCtoF.Click, AddressOf btnCtoF_Click
        AddHandler btnFtoC.Click, AddressOf btnFtoC_Click
        AddHandler btnConvertAny.Click, AddressOf btnConvertAny_Click
        AddHandler btnShowHistory.Click, AddressOf btnShowHistory_Click
    End Sub

End Class
