''' <summary>
''' Converts temperatures between Celsius, Fahrenheit and Kelvin in a Windows Forms window and keeps
''' a text log of each successful conversion. Each conversion handler reads its input through
''' GetDoubleFromTextBox, rejects values below absolute zero, writes the rounded result to lblResult
''' and appends a line to ConversionHistory. btnConvertAny_Click chooses the input box from the
''' selected radio button. The log lives only in memory and appears in txtHistory only when
''' btnShowHistory_Click rebuilds it.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Formatted log lines in the order the conversions succeeded; rejected or unparsed input adds
    ''' nothing.
    ''' </summary>
    Private ConversionHistory As New List(Of String)

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Preselecting Celsius means btnConvertAny_Click starts with a scale instead of falling to
        ' its Case Else.
        rbCelsius.Checked = True
        txtHistory.ReadOnly = True
        txtHistory.ScrollBars = ScrollBars.Vertical
    End Sub

    Private Sub btnAbsoluteZero_Click(sender As Object, e As EventArgs)
        MessageBox.Show("Absolute Zero is the lowest possible temperature:" & vbCrLf &
                        " Celsius: -273.15°C" & vbCrLf &
                        " Fahrenheit: -459.67°F" & vbCrLf &
                        " Kelvin: 0 K", "Absolute Zero")
    End Sub

    ''' <summary>
    ''' Parses with the current culture's number rules; on failure it shows the control's Name and
    ''' returns an empty Double?, so callers must check HasValue before using the result.
    ''' </summary>
    Private Function GetDoubleFromTextBox(tb As TextBox) As Double?
        Dim value As Double
        If Double.TryParse(tb.Text, value) Then
            Return value
        Else
            MessageBox.Show("Please enter a valid number in " & tb.Name)
            Return Nothing
        End If
    End Function

    Private Sub btnCtoKf_Click(sender As Object, e As EventArgs)
        Dim c = GetDoubleFromTextBox(txtCelsius)
        If Not c.HasValue Then Return

        ' The limit is tested on the Celsius input itself, so -273.15 is accepted and gives
        ' exactly 0 K.
        If c < -273.15 Then
            MessageBox.Show("Temperature below absolute zero.")
            Return
        End If

        ' Example: 100 °C gives k = 373.15 and f = 100 * 9 / 5 + 32 = 212.
        Dim k As Double = c + 273.15
        Dim f As Double = (c * 9 / 5) + 32

        lblResult.Text = $"C: {c:F2}°C, K: {k:F2}K, F: {f:F2}°F"
        ConversionHistory.Add($"C to K/F: C: {c:F2}°C -> K: {k:F2}K, F: {f:F2}°F")
        UpdateHistory()
    End Sub

    Private Sub btnKtoCf_Click(sender As Object, e As EventArgs)
        Dim k = GetDoubleFromTextBox(txtKelvin)
        If Not k.HasValue Then Return

        ' Zero passes and converts to c = -273.15 and f = -459.67.
        If k < 0 Then
            MessageBox.Show("Kelvin cannot be negative.")
            Return
        End If

        Dim c As Double = k - 273.15
        Dim f As Double = (c * 9 / 5) + 32

        lblResult.Text = $"K: {k:F2}K, C: {c:F2}°C, F: {f:F2}°F"
        ConversionHistory.Add($"K to C/F: K: {k:F2}K -> C: {c:F2}°C, F: {f:F2}°F")
        UpdateHistory()
    End Sub

    Private Sub btnFtoCk_Click(sender As Object, e As EventArgs)
        Dim f = GetDoubleFromTextBox(txtFahrenheit)
        If Not f.HasValue Then Return

        ' Fahrenheit input is converted first and the limit is checked on the Celsius result. For
        ' example, -500 °F gives (-532) * 5 / 9 ≈ -295.56 and is rejected.
        Dim c As Double = (f - 32) * 5 / 9
        If c < -273.15 Then
            MessageBox.Show("Result below absolute zero!")
            Return
        End If

        Dim k As Double = c + 273.15

        lblResult.Text = $"F: {f:F2}°F, C: {c:F2}°C, K: {k:F2}K"
        ConversionHistory.Add($"F to C/K: F: {f:F2}°F -> C: {c:F2}°C, K: {k:F2}K")
        UpdateHistory()
    End Sub

    Private Sub btnCtoF_Click(sender As Object, e As EventArgs)
        Dim c = GetDoubleFromTextBox(txtCelsius)
        If Not c.HasValue Then Return

        If c < -273.15 Then
            MessageBox.Show("Temperature below absolute zero.")
            Return
        End If

        Dim f As Double = (c * 9 / 5) + 32

        lblResult.Text = $"C: {c:F2}°C, F: {f:F2}°F"
        ConversionHistory.Add($"C to F: C: {c:F2}°C -> F: {f:F2}°F")
        UpdateHistory()
    End Sub

    Private Sub btnFtoC_Click(sender As Object, e As EventArgs)
        Dim f = GetDoubleFromTextBox(txtFahrenheit)
        If Not f.HasValue Then Return

        Dim c As Double = (f - 32) * 5 / 9
        If c < -273.15 Then
            MessageBox.Show("Result below absolute zero!")
            Return
        End If

        lblResult.Text = $"F: {f:F2}°F, C: {c:F2}°C"
        ConversionHistory.Add($"F to C: F: {f:F2}°F -> C: {c:F2}°C")
        UpdateHistory()
    End Sub

    Private Sub btnConvertAny_Click(sender As Object, e As EventArgs)
        ' If more than one radio button reports Checked, the last matching If wins because it runs
        ' last. If none is checked, the empty string reaches Case Else.
        Dim selectedScale As String = ""
        If rbCelsius.Checked Then selectedScale = "C"
        If rbFahrenheit.Checked Then selectedScale = "F"
        If rbKelvin.Checked Then selectedScale = "K"

        Select Case selectedScale
            Case "C"
                Dim c = GetDoubleFromTextBox(txtCelsius)
                If Not c.HasValue Then Return
                If c < -273.15 Then
                    MessageBox.Show("Below absolute zero.")
                    Return
                End If
                Dim f As Double = (c * 9 / 5) + 32
                Dim k As Double = c + 273.15
                lblResult.Text = $"C: {c:F2}°C, F: {f:F2}°F, K: {k:F2}K"
                ConversionHistory.Add($"Any Input (C): C: {c:F2}°C -> F: {f:F2}°F, K: {k:F2}K")
            Case "F"
                Dim f = GetDoubleFromTextBox(txtFahrenheit)
                If Not f.HasValue Then Return

                Dim c As Double = (f - 32) * 5 / 9
                If c < -273.15 Then
                    MessageBox.Show("Below absolute zero.")
                    Return
                End If

                Dim k As Double = c + 273.15

                lblResult.Text = $"F: {f:F2}°F, C: {c:F2}°C, K: {k:F2}K"
                ConversionHistory.Add($"Any Input (F): F: {f:F2}°F -> C: {c:F2}°C, K: {k:F2}K")

            Case "K"

                Dim k = GetDoubleFromTextBox(txtKelvin)
                If Not k.HasValue Then Return
                If k < 0 Then
                    MessageBox.Show("Kelvin cannot be negative.")
                    Return
                End If
                Dim c As Double = k - 273.15
                Dim f As Double = (c * 9 / 5) + 32
                lblResult.Text = $"K: {k:F2}K, C: {c:F2}°C, F: {f:F2}°F"
                ConversionHistory.Add($"Any Input (K): K: {k:F2}K -> C: {c:F2}°C, F: {f:F2}°F")

            ' Nothing is logged here, but execution still continues to UpdateHistory below.
            Case Else
                MessageBox.Show("Please select a conversion scale.")

        End Select

        UpdateHistory()
    End Sub

    Private Sub btnShowHistory_Click(sender As Object, e As EventArgs)
        ' Clearing first means each click rebuilds the whole log rather than appending to an older
        ' display.
        txtHistory.Clear()

        If ConversionHistory.Count = 0 Then
            txtHistory.Text = "No conversions yet."
            Return
        End If

        For Each entry In ConversionHistory
            ' Each entry ends with CRLF, so the box shows one conversion per line, oldest first.
            txtHistory.AppendText(entry & vbCrLf)
        Next
    End Sub
    ''' <summary>
    ''' The body is empty, so the conversion handlers never refresh txtHistory themselves.
    ''' </summary>
    Private Sub UpdateHistory()
        ' No need to update textbox behind the scenes
    End Sub
End Class
