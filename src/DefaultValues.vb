''' <summary>
''' The "Tech Table": calibration values read from a setup file ("CalValue, name,value" lines),
''' shown as Parameter / Value rows. SaveRadioData writes the rows back while the form is visible.
''' </summary>
Public Class DefaultValues

    ''' <summary>
    ''' Empties the table. Called when the model changes or a setup file is loaded.
    ''' </summary>
    Public Sub InitDefaultGrid()
        ValuesGrid.Rows.Clear()
    End Sub

    ''' <summary>
    ''' S is the rest of a setup-file line after "CalValue", e.g. ", RXgain,12": field 1 is the
    ''' empty text before the leading comma, field 2 the name and field 3 the value. A line
    ''' without a usable name (empty, or ", ,x" where GetCSWord runs into the next field) adds
    ''' nothing.
    ''' </summary>
    Public Sub AddDefaultValueRow(ByVal S As String)
        Dim Name As String
        Dim Value As String

        If S Is Nothing Then Exit Sub
        ' A saved line ends with an extra carriage return; drop line-end characters first.
        S = Trim(Replace(Replace(S, vbCr, ""), vbLf, ""))
        Name = CStr(GetCSWord(S, 2))
        Value = CStr(GetCSWord(S, 3))
        If Len(Name) > 0 And InStr(Name, ",") = 0 Then
            ValuesGrid.Rows.Add(Name, Value)
        End If
    End Sub

    ''' <summary>
    ''' Closing by the user only hides the form, so the default instance keeps its rows.
    ''' </summary>
    Private Sub DefaultValues_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

End Class
