''' <summary>
''' Edits one row of Main's list. Load copies the row's texts and tags into the controls, OK writes
''' them back and closes, and Cancel closes without touching the row. The row is found by linetoedit
''' on both load and OK. Cues travel as a 3-by-n object table of position, ARGB colour and text,
''' kept in the fifth subitem's tag.
''' </summary>
Public Class lineeditor
    ''' <summary>
    ''' Set this before the form loads, since Load reads the row by it. OK looks the row up again by
    ''' the same index, so it writes to whichever row holds that index at that time.
    ''' </summary>
    Public linetoedit As Integer

    Private Sub lineeditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Reads the row in the layout that Main.addfile writes.
        Dim line As ListViewItem = Main.ListView1.Items(linetoedit)
        Text = line.Text & " - " & line.SubItems(1).Text
        TextBox1.Text = line.SubItems(1).Text
        ' Each time column's tag holds two Doubles: the time itself, then a fade length, which the
        ' item menu's fade entries also set.
        NumericUpDown1.Value = line.SubItems(3).Tag(0)
        NumericUpDown2.Value = line.SubItems(3).Tag(1)
        NumericUpDown3.Value = line.SubItems(4).Tag(0)
        NumericUpDown4.Value = line.SubItems(4).Tag(1)
        ' The loop flag and the volume are kept only as text, so they are parsed back from it.
        CheckBox1.Checked = line.SubItems(6).Text = "True"
        NumericUpDown5.Value = line.SubItems(7).Text
        TextBox2.Text = line.SubItems(8).Text
        ' The cue table is (field, cue); the no-cue table holds the position -1.
        Dim cues = line.SubItems(5).Tag
        ' UBound on dimension 2 gives the last cue index. The no-cue table {{-1},{0},{""}} gives
        ' 0, and its one column is then skipped by the -1 check.
        For i = 0 To UBound(cues, 2)
            If cues(0, i) <> -1 Then
                ' FromArgb builds an unnamed colour, so ToHtml gives #RRGGBB even for a colour
                ' first typed as a name: Red is kept as -65536 and shown as #FF0000.
                DataGridView1.Rows.Add(cues(0, i), ColorTranslator.ToHtml(Color.FromArgb(cues(1, i))), cues(2, i))
            End If
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click ' OK
        Dim line As ListViewItem = Main.ListView1.Items(linetoedit)
        line.SubItems(1).Text = TextBox1.Text
        ' Only the time is shown as text, through secondstohms; the fade lives only in the tag.
        line.SubItems(3).Text = Main.secondstohms(NumericUpDown1.Value, True)
        line.SubItems(3).Tag = {CDbl(NumericUpDown1.Value), CDbl(NumericUpDown2.Value)}
        line.SubItems(4).Text = Main.secondstohms(NumericUpDown3.Value, True)
        line.SubItems(4).Tag = {CDbl(NumericUpDown3.Value), CDbl(NumericUpDown4.Value)}

        ' A cue row with an empty position is skipped.
        Dim cuerows As New List(Of DataGridViewRow)
        For Each row As DataGridViewRow In DataGridView1.Rows
            If Not row.IsNewRow AndAlso CStr(row.Cells(0).Value) <> "" Then cuerows.Add(row)
        Next
        ' With no cues the table stays the one-column placeholder at position -1, which Load
        ' skips.
        Dim cues(,) As Object = {{-1}, {0}, {""}}
        If cuerows.Count > 0 Then
            ' Replaces the placeholder with 3 rows by n cues, in grid order; positions are not
            ' sorted.
            ReDim cues(2, cuerows.Count - 1)
            For i = 0 To cuerows.Count - 1
                ' CDbl throws on a position that is not a number. Fields already written above
                ' then stay changed, and the editor stays open.
                cues(0, i) = CDbl(cuerows(i).Cells(0).Value)
                ' A colour is typed as a name or #RRGGBB and kept as its ARGB value.
                cues(1, i) = ColorTranslator.FromHtml(CStr(cuerows(i).Cells(1).Value)).ToArgb()
                cues(2, i) = CStr(cuerows(i).Cells(2).Value)
            Next
        End If
        ' Counts only the kept cues: rows at 3, 5.5 and one blank position give "2 Cues".
        line.SubItems(5).Text = cuerows.Count & " Cues"
        line.SubItems(5).Tag = cues

        line.SubItems(6).Text = CheckBox1.Checked.ToString
        line.SubItems(7).Text = NumericUpDown5.Value
        line.SubItems(8).Text = TextBox2.Text
        Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click ' Cancel
        Close()
    End Sub
End Class
