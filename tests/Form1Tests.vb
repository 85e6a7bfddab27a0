''' <summary>
''' Drives the real Form1 as the program shows it: text typed into its boxes, its buttons clicked,
''' its result label and history box read back.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own form with the default
    ''' label text and an empty history.
    ''' </summary>
    Private ReadOnly form As New absolute_zero.Form1()

    Public Sub New()
        ' The form is shown before any test runs because PerformClick raises Click only when the
        ' button can be selected, which requires it to be visible.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
    End Sub

    Private Function Field(name As String) As Object
        ' Reads a control by its private field name through reflection; if the name is wrong,
        ' GetField returns Nothing and the GetValue call throws.
        Return GetType(absolute_zero.Form1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
    End Function

    Private Sub Type(textBox As String, value As String)
        CType(Field(textBox), TextBox).Text = value
    End Sub

    ''' <summary>
    ''' Clicks the button and returns the title and text of the message box it opened, closing it
    ''' from a timer on this thread; Nothing when none opened.
    ''' </summary>
    Private Function Click(button As String) As String
        Dim shown As String = Nothing
        ' A message box is modal, so PerformClick blocks until it closes; the box's message loop
        ' still runs this thread's WinForms Timer, and the tick closes the box.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f IsNot form)
                ' Ticks that fire before the box opens do nothing, and the timer keeps trying
                ' every 50 ms.
                If box Is Nothing Then Return
                ' The result is the window title, a colon and a space, then the private
                ' msgbox_text field of the open box.
                shown = box.Text & ": " & box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                box.Close()
            End Sub
        timer.Start()
        CType(Field(button), Button).PerformClick()
        ' Once PerformClick returns, any box is closed. If no box ever opened, shown is still
        ' Nothing.
        timer.Dispose()
        Return shown
    End Function

    Private ReadOnly Property Result As String
        Get
            Return CType(Field("lblResult"), Label).Text
        End Get
    End Property

    Private Function History() As String
        ' History is copied into txtHistory only when this button is clicked, so every read clicks
        ' it first.
        Click("btnShowHistory")
        Return CType(Field("txtHistory"), TextBox).Text
    End Function

    <Fact>
    Public Sub StartChecksCelsiusLocksHistoryAndLaysOut()
        Assert.True(CType(Field("rbCelsius"), RadioButton).Checked)
        Assert.True(CType(Field("txtHistory"), TextBox).ReadOnly)
        Dim laidOut = False
        ' The handler is attached before PerformLayout so the Layout event it raises sets the
        ' flag.
        AddHandler form.Layout, Sub() laidOut = True
        form.PerformLayout()
        Assert.True(laidOut)
    End Sub

    <Fact>
    Public Sub AbsoluteZeroInfoOpensMessage()
        Assert.StartsWith("Absolute Zero: Absolute Zero is the lowest possible temperature:", Click("btnAbsoluteZero"))
    End Sub

    <Theory>
    <InlineData("btnCtoF", "txtCelsius", "100", "C: 100.00°C, F: 212.00°F")>
    <InlineData("btnFtoC", "txtFahrenheit", "212", "F: 212.00°F, C: 100.00°C")>
    <InlineData("btnCtoKf", "txtCelsius", "100", "C: 100.00°C, K: 373.15K, F: 212.00°F")>
    <InlineData("btnKtoCf", "txtKelvin", "0", "K: 0.00K, C: -273.15°C, F: -459.67°F")>
    <InlineData("btnFtoCk", "txtFahrenheit", "-40", "F: -40.00°F, C: -40.00°C, K: 233.15K")>
    Public Sub ConversionButtonShowsResult(button As String, textBox As String, value As String, expected As String)
        Type(textBox, value)
        ' Null means a successful conversion opened no message box.
        Assert.Null(Click(button))
        Assert.Equal(expected, Result)
    End Sub

    <Theory>
    <InlineData("rbCelsius", "txtCelsius", "100", "C: 100.00°C, F: 212.00°F, K: 373.15K")>
    <InlineData("rbFahrenheit", "txtFahrenheit", "-40", "F: -40.00°F, C: -40.00°C, K: 233.15K")>
    <InlineData("rbKelvin", "txtKelvin", "0", "K: 0.00K, C: -273.15°C, F: -459.67°F")>
    Public Sub ConvertAnyUsesChosenScale(scale As String, textBox As String, value As String, expected As String)
        ' The checked radio button chooses which text box btnConvertAny reads and which scale it
        ' converts from.
        CType(Field(scale), RadioButton).Checked = True
        Type(textBox, value)
        Click("btnConvertAny")
        Assert.Equal(expected, Result)
    End Sub

    <Fact>
    Public Sub ShowHistoryIsASnapshotInOrder()
        Assert.Equal("No conversions yet.", History())
        Type("txtCelsius", "0")
        Click("btnCtoF")
        Type("txtKelvin", "0")
        Click("btnKtoCf")
        ' Entries are listed oldest first, and each one ends with a line break.
        Dim expected = "C to F: C: 0.00°C -> F: 32.00°F" & vbCrLf &
                       "K to C/F: K: 0.00K -> C: -273.15°C, F: -459.67°F" & vbCrLf
        Assert.Equal(expected, History())
        Click("btnCtoF")
        ' The box does not change when a new conversion happens, so it holds a copy taken at the
        ' last click on btnShowHistory.
        Assert.Equal(expected, CType(Field("txtHistory"), TextBox).Text)
        Assert.EndsWith("C to F: C: 0.00°C -> F: 32.00°F" & vbCrLf, History())
    End Sub

    <Theory>
    <InlineData("btnCtoF", "txtCelsius", "abc", ": Please enter a valid number in txtCelsius")>
    <InlineData("btnCtoKf", "txtCelsius", "-273.16", ": Temperature below absolute zero.")>
    <InlineData("btnFtoC", "txtFahrenheit", "-460", ": Result below absolute zero!")>
    <InlineData("btnKtoCf", "txtKelvin", "-1", ": Kelvin cannot be negative.")>
    <InlineData("btnConvertAny", "txtCelsius", "-300", ": Below absolute zero.")>
    Public Sub BadInputShowsMessageAndChangesNothing(button As String, textBox As String, value As String, message As String)
        Type(textBox, value)
        Assert.Equal(message, Click(button))
        ' When input is rejected, the label keeps its starting text and nothing is added to the
        ' history.
        Assert.Equal("Result will appear here...", Result)
        Assert.Equal("No conversions yet.", History())
    End Sub
End Class
