Imports MultiColumnCC.Extentions

Public Class MultiColumnCCTests

    ' Exposes the protected OnDrawItem so the test can draw one item onto a bitmap.
    Private Class DrawableCombo
        Inherits MultiColumnComboBox
        ''' <summary>
        ''' Forwards to the protected OnDrawItem, so the test can paint one item into a bitmap of
        ''' its own.
        ''' </summary>
        Public Sub Draw(e As DrawItemEventArgs)
            OnDrawItem(e)
        End Sub
    End Class

    ''' <summary>
    ''' A column counts as inked if any pixel in x0..x1 (inclusive) has brightness under 0.3. White
    ''' is 1.0 and Color.Gray (128,128,128) is about 0.50, so the gray column line never counts as
    ''' ink. x1 must be below the bitmap width, or GetPixel throws.
    ''' </summary>
    Private Shared Function Inked(bmp As Bitmap, x0 As Integer, x1 As Integer) As Boolean
        For x = x0 To x1
            For y = 0 To bmp.Height - 1
                If bmp.GetPixel(x, y).GetBrightness() < 0.3 Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub DrawsOneColumnPerColumnDataEntryAndOneValueWhenClosed()
        Using combo As New DrawableCombo()
            combo.DrawMode = DrawMode.OwnerDrawFixed
            combo.Items.Add(New IDName("13", "東京都"))
            ' Two columns, 40 and 120 wide, so column 0 spans x 0 to 39, column 1 spans 40 to 159,
            ' and nothing should be drawn from 160 on.
            Dim data As New ComboBoxColumnData(2)
            data.Width(0) = 40 : data.DisplayName(0) = "ID"
            data.Width(1) = 120 : data.DisplayName(1) = "Name"
            combo.ColumnData = data

            ' The open list: the ID in column 0, the name in column 1, a gray line between them.
            Using bmp As New Bitmap(200, 20), g = Graphics.FromImage(bmp), font As New Font(FontFamily.GenericSansSerif, 9)
                g.Clear(Color.White)
                ' Item 0 drawn with state None, as a row of the open list.
                combo.Draw(New DrawItemEventArgs(g, font, New Rectangle(0, 0, 200, 20), 0, DrawItemState.None, Color.Black, Color.White))
                Assert.True(Inked(bmp, 0, 37))
                Assert.True(Inked(bmp, 42, 159))
                ' The separator is expected at x = 39, the last pixel of column 0's 40-pixel
                ' width.
                Assert.Equal(Color.Gray.ToArgb(), bmp.GetPixel(39, 10).ToArgb())
                Assert.False(Inked(bmp, 161, 199))
            End Using

            ' The closed box: only column 0's value, no column line.
            Using bmp As New Bitmap(200, 20), g = Graphics.FromImage(bmp), font As New Font(FontFamily.GenericSansSerif, 9)
                g.Clear(Color.White)
                ' ComboBoxEdit is the state used for the box's own edit area when the list is
                ' closed.
                combo.Draw(New DrawItemEventArgs(g, font, New Rectangle(0, 0, 200, 20), 0, DrawItemState.ComboBoxEdit, Color.Black, Color.White))
                Assert.True(Inked(bmp, 0, 37))
                Assert.NotEqual(Color.Gray.ToArgb(), bmp.GetPixel(39, 10).ToArgb())
                ' Nothing from x = 42 on, so the name column is not drawn at all.
                Assert.False(Inked(bmp, 42, 199))
            End Using
        End Using
    End Sub
End Class
