' Draws combo box items itself. The closed edit area shows one value. Each drop-down row is split
' into side-by-side columns whose widths, padding and source properties come from the attached
' ComboBoxColumnData, and ToString text is used when none is attached. After its own drawing,
' OnDrawItem raises the DrawItem event through the base method.
Imports System.ComponentModel

Namespace Extentions
Public Class MultiColumnComboBox
    Inherits ComboBox

    Private _ColumnData As ComboBoxColumnData
    ''' <summary>
    ''' Hidden from the property grid and not serialized while Nothing. The object is kept by
    ''' reference, so later changes to it show on the next repaint.
    ''' </summary>
    <Browsable(False)>
    <DefaultValue(GetType(ComboBoxColumnData), Nothing)>
    Public Property ColumnData() As ComboBoxColumnData
        Get
            Return _ColumnData
        End Get
        Set(ByVal value As ComboBoxColumnData)
            _ColumnData = value
        End Set
    End Property

    ''' <summary>
    ''' The caller owns the returned brush and disposes it; a disabled control gets the system gray
    ''' text color.
    ''' </summary>
    Private Function CreateForeBlush(ByVal e As DrawItemEventArgs) As SolidBrush
        If Enabled Then
            Return New SolidBrush(e.ForeColor)
        Else
            Return New SolidBrush(SystemColors.GrayText)
        End If
    End Function

    Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
        ' Index -1 means there is no item to draw, as in the edit area when nothing is selected.
        If e.Index = -1 Then
            Return
        End If

        ' A disabled control leaves the background unfilled; when enabled, e.BackColor already
        ' carries the highlight color for a selected row.
        If Not Me.Enabled Then
        Else
            If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
                Using focousBackBrush = New SolidBrush(e.BackColor)
                    e.Graphics.FillRectangle(focousBackBrush, e.Bounds)
                End Using
            Else
                Using focousBackBrush = New SolidBrush(e.BackColor)
                    e.Graphics.FillRectangle(focousBackBrush, e.Bounds)
                End Using
            End If
        End If

        Dim dataItem = Items(e.Index)
        If dataItem Is Nothing Then
            Return
        End If

        ' ComboBoxEdit marks the closed edit area, which shows a single value: the DisplayMember
        ' property if it is set, otherwise column 0's property.
        If (e.State And DrawItemState.ComboBoxEdit) = DrawItemState.ComboBoxEdit Then

            Using sf As New StringFormat()
                sf.LineAlignment = StringAlignment.Center
                If ColumnData Is Nothing Then
                    Using foreBrush = CreateForeBlush(e)
                        e.Graphics.DrawString(dataItem.ToString(), e.Font, foreBrush, e.Bounds, sf)
                    End Using
                Else
                    Using foreBrush = CreateForeBlush(e)
                        If DisplayMember = String.Empty Then
                            e.Graphics.DrawString(
                            ColumnData.DisplayValue(dataItem, 0),
                            e.Font, foreBrush, e.Bounds, sf
                            )
                        Else
                            e.Graphics.DrawString(
                                ColumnData.DisplayValue(dataItem, DisplayMember),
                                e.Font, foreBrush, e.Bounds, sf
                            )
                        End If
                    End Using
                End If
            End Using
        Else
            Using sf As New StringFormat()
                sf.LineAlignment = StringAlignment.Center
                If ColumnData Is Nothing Then
                    Using foreBrush = CreateForeBlush(e)
                        e.Graphics.DrawString(dataItem.ToString(), e.Font, foreBrush, e.Bounds, sf)
                    End Using
                Else
                    Dim x = e.Bounds.X
                    ' Columns are laid out from the row's left edge. With widths 50 and 80
                    ' starting at X 0, column 0 spans 0 to 49, its grid line sits at 49, and
                    ' column 1 starts at 50.
                    For i As Integer = 0 To ColumnData.ColumnCount - 1
                        Dim columnRect = New Rectangle(x, e.Bounds.Y, ColumnData.Width(i), e.Bounds.Height)
                        Dim padding = ColumnData.Padding(i)
                        ' Padding shrinks the text area inside the column, so Left 2 and Right 2
                        ' on a 50-wide column leave 46 pixels for text.
                        Dim paddedRect = New Rectangle(
                            columnRect.X + padding.Left,
                            columnRect.Y + padding.Top,
                            columnRect.Width - padding.Left - padding.Right,
                            columnRect.Height - padding.Top - padding.Bottom
                        )
                        Using foreBrush = CreateForeBlush(e)
                            e.Graphics.DrawString(ColumnData.DisplayValue(dataItem, i), e.Font, foreBrush, paddedRect, sf)
                        End Using
                        If i < ColumnData.ColumnCount - 1 Then
                            Dim gridLineX = x + ColumnData.Width(i) - 1
                            e.Graphics.DrawLine(Pens.Gray, gridLineX, e.Bounds.Y, gridLineX, e.Bounds.Bottom)
                        End If
                        x += ColumnData.Width(i)
                    Next
                End If
            End Using
        End If

        e.DrawFocusRectangle()

        MyBase.OnDrawItem(e)
    End Sub
End Class
End Namespace
