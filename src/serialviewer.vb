Public Class SerialViewer
    Const MAX_COLS = 40                                        'Index of the last column of DataGridViewTX and DataGridViewRX (cells are numbered from zero)

    Private Sub SerialViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Build the grid for data being transmitted from the PC
        For ColCount = 0 To MAX_COLS
            Me.DataGridViewTX.Columns.Add(ColCount.ToString, ColCount.ToString)
        Next
        Me.DataGridViewTX.Rows.Add()
        Me.DataGridViewTX.Rows.Add()
        Me.DataGridViewTX.ColumnHeadersVisible = False
        Me.DataGridViewTX.RowHeadersVisible = False
        For ColCount = 0 To MAX_COLS
            Me.DataGridViewTX.Rows(0).Cells(ColCount).Value = 0                 'DataGridViewTX Row (0) is for ASCII characters, the rest for hex values
            Me.DataGridViewTX.Rows(1).Cells(ColCount).Value = 0
            ' At 30 pixels, 41 columns are 1230 pixels wide, more than the 734-pixel grid, so
            ' older characters scroll off to the right.
            Me.DataGridViewTX.Columns(ColCount).Width = 30
        Next

        'Build the grid for data being received into the PC
        For ColCount = 0 To MAX_COLS
            Me.DataGridViewRX.Columns.Add(ColCount.ToString, ColCount.ToString)
        Next
        Me.DataGridViewRX.Rows.Add()
        Me.DataGridViewRX.Rows.Add()
        Me.DataGridViewRX.ColumnHeadersVisible = False
        Me.DataGridViewRX.RowHeadersVisible = False
        For ColCount = 0 To MAX_COLS
            Me.DataGridViewRX.Rows(0).Cells(ColCount).Value = 0                 'DataGridViewRX Row (0) is for ASCII characters, the rest for hex values
            Me.DataGridViewRX.Rows(1).Cells(ColCount).Value = 0
            Me.DataGridViewRX.Columns(ColCount).Width = 30

        Next
    End Sub
    Public Sub ClearViewer()
    End Sub
    Public Sub UpdateRXviewer(ByVal Ch As Char, ByVal CharCode As Integer)
        ' Calls made before the form's Load handler has added the two rows are ignored.
        If (Me.DataGridViewRX.Rows.Count > 1) Then

            ' Copy from the highest index down so each cell takes its left neighbour's old value
            ' before that neighbour is overwritten; each new character pushes the others one
            ' column right.
            For i = MAX_COLS To 1 Step -1
                Me.DataGridViewRX.Rows(0).Cells(i).Value = Me.DataGridViewRX.Rows(0).Cells(i - 1).Value
                Me.DataGridViewRX.Rows(1).Cells(i).Value = Me.DataGridViewRX.Rows(1).Cells(i - 1).Value
            Next
            Me.DataGridViewRX.Rows(0).Cells(0).Value = Ch
            ' Hex gives no leading zero or prefix, so a code of 10 shows as "A" and 65 shows as
            ' "41".
            Me.DataGridViewRX.Rows(1).Cells(0).Value = Hex(CharCode)              'Convert to HEX
        End If
    End Sub
    Public Sub UpdateTXviewer(ByVal Ch As Char, ByVal CharCode As Integer)
        'this puts the character rollover into effect
        If (Me.DataGridViewTX.Rows.Count > 1) Then

            For i = MAX_COLS To 1 Step -1
                Me.DataGridViewTX.Rows(0).Cells(i).Value = Me.DataGridViewTX.Rows(0).Cells(i - 1).Value
                Me.DataGridViewTX.Rows(1).Cells(i).Value = Me.DataGridViewTX.Rows(1).Cells(i - 1).Value
            Next
            Me.DataGridViewTX.Rows(1).Cells(0).Value = Hex(CharCode)              'Convert to HEX
            Me.DataGridViewTX.Rows(0).Cells(0).Value = Ch
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        For ColCount = 0 To MAX_COLS
            Me.DataGridViewTX.Rows(0).Cells(ColCount).Value = 0                 'Clear all cell contents
            Me.DataGridViewTX.Rows(1).Cells(ColCount).Value = 0

            Me.DataGridViewRX.Rows(0).Cells(ColCount).Value = 0                 'Clear all cell contents
            Me.DataGridViewRX.Rows(1).Cells(ColCount).Value = 0

        Next

    End Sub
End Class
