Imports Aldevo
Imports GrapeCity.Win.MultiRow

''' <summary>The grids of 003 through its own Template classes, on the MultiRow stand-in.</summary>
Public Class MultiRowTests

    ''' <summary>
    ''' columns alternates column name and Type. Each pair becomes one typed DataTable column.
    ''' </summary>
    Private Shared Function Table(ParamArray columns As Object()) As DataTable
        Dim t As New DataTable
        For i = 0 To columns.Length - 1 Step 2
            t.Columns.Add(CStr(columns(i)), CType(columns(i + 1), Type))
        Next
        Return t
    End Function

    <Fact>
    Public Sub TradeTemplateSumsItsNumberCellsPerRecord()
        Dim t = Table("ID", GetType(Integer), "SaleLandNumber", GetType(Integer), "SaleBuildNumber", GetType(Integer),
                      "SaleLandBuildNumber", GetType(Integer), "PeriodFrom", GetType(Date))
        ' Land 2, building 3 and land-with-building DBNull give SaleNumber 2 + 3 = 5, with the
        ' null counted as nothing.
        t.Rows.Add(1, 2, 3, DBNull.Value, #4/1/2020#)
        Using grid As New GcMultiRow
            grid.DataSource = t
            ' The template is assigned after DataSource, and the rows are built from the table
            ' that is already bound.
            grid.Template = New mrowAddTradePerformance
            ' one record and the trailing new row
            Assert.Equal(2, grid.Rows.Count)
            Dim row = grid.Rows(0)
            ' The sum comes back as Decimal (5D), and its display text has no decimals.
            Assert.Equal(5D, row.Cells("SaleNumber").Value)
            Assert.Equal("5", row.Cells("SaleNumber").DisplayText)
            row.Cells("txtSaleLandBuildNumber").Value = "10"
            ' Text typed into the cell is written through to the DataTable as the Integer 10, and
            ' the sum becomes 2 + 3 + 10 = 15.
            Assert.Equal(10, t.Rows(0)("SaleLandBuildNumber"))
            Assert.Equal(15D, row.Cells("SaleNumber").Value)
            Assert.Equal(DBNull.Value, grid.Rows(1).Cells("txtSaleLandNumber").Value)
            ' The trailing new row has DBNull number cells and a sum of 0.
            Assert.Equal(0D, grid.Rows(1).Cells("SaleNumber").Value)
        End Using
    End Sub

    <Fact>
    Public Sub DepositTemplateTakesTypedEntriesIntoANewDataRow()
        Dim t = Table("ID", GetType(Integer), "DepositYear", GetType(String), "DepositType", GetType(Integer),
                      "DepositNumber", GetType(Integer), "DepositDate", GetType(Date))
        Dim errors As New List(Of Exception)
        Using grid As New GcMultiRow
            ' DataError is collected instead of being allowed to throw, so the test can count
            ' refused values.
            AddHandler grid.DataError, Sub(s, e) errors.Add(e.Exception)
            ' Every new row starts with DepositType 0. This is where the 0 asserted for the first
            ' stored row comes from.
            AddHandler grid.DefaultValuesNeeded, Sub(s, e) e.Row.Cells("rdoDepositType").Value = 0
            grid.Template = New mrowEditOtherDocDepositConv
            grid.DataSource = t
            ' Only the new row exists, since the table is empty.
            Assert.Equal(1, grid.Rows.Count)
            ' txtDepositNumber is cell 1 of the template's Row; a number cell refuses text:
            ' DataError, and the new row stays new
            grid.CurrentCellPosition = New CellPosition(0, 1)
            Assert.Equal("txtDepositNumber", grid.CurrentCell.Name)
            Assert.True(grid.BeginEdit(True))
            ' After BeginEdit, the grid's first child control is the editing control, so its Text
            ' is what EndEdit tries to commit.
            grid.Controls(0).Text = "abc"
            Assert.False(grid.EndEdit())
            Assert.Single(errors)
            ' A refused value adds no DataRow, and the grid still has only its new row.
            Assert.Equal(0, t.Rows.Count)
            Assert.Equal(1, grid.Rows.Count)

            grid.BeginEdit(True)
            grid.Controls(0).Text = "123"
            Assert.True(grid.IsCurrentCellDirty)
            Assert.True(grid.EndEdit())
            ' A valid number commits the new row: one DataRow with 123, and a fresh new row after
            ' it (two grid rows).
            Assert.Equal(1, t.Rows.Count)
            Assert.Equal(123, t.Rows(0)("DepositNumber"))
            Assert.Equal(0, t.Rows(0)("DepositType"))
            ' The grid never fills ID, so it stays DBNull until something else assigns it.
            Assert.Equal(DBNull.Value, grid.Rows(0).Cells("txtID").Value)
            Assert.Equal(2, grid.Rows.Count)

            ' the date builder hands the era text to the date cell: the table gets the date
            grid.Rows(0).Cells("txtDepositDate").Value = "令和2年5月1日"
            Assert.Equal(#5/1/2020#, t.Rows(0)("DepositDate"))
            Assert.Equal("令和02年05月01日", grid.Rows(0).Cells("txtDepositDate").DisplayText)
        End Using
    End Sub
    <Fact>
    Public Sub UpdateLicenseListShowsOneLinePerCompanyWithTheEraExpiry()
        Dim t = Table("ExpDate", GetType(Date), "TRN", GetType(String), "LicenseNumber2", GetType(Integer))
        t.Rows.Add(#3/31/2025#, "みどり不動産", 15)
        ' A DBNull expiry is shown as an empty text.
        t.Rows.Add(DBNull.Value, "あおば住宅", 3)
        Using f As New frmUpdateLicenseList
            Dim grid = f.mrowUpdateLicense
            grid.DataSource = t
            ' the designer turns the new row off
            Assert.Equal(2, grid.Rows.Count)
            ' Reiwa 7 is 2025, so 2025-03-31 is displayed with the era and two-digit parts.
            Assert.Equal("令和07年03月31日", grid.Rows(0).Cells("txtExpDate").DisplayText)
            Assert.Equal("", grid.Rows(1).Cells("txtExpDate").DisplayText)
            Assert.Equal("あおば住宅", grid.Rows(1).Cells("txtTRN").Value)
            ' CompanyCD is not in the query's table: the cell reads DBNull
            Assert.Equal(DBNull.Value, grid.Rows(0).Cells("txtCompanyCD").Value)
            ' Cells are named with the txt prefix, so looking one up by the bare column name
            ' throws ArgumentException.
            Assert.Throws(Of ArgumentException)(Function() grid.Rows(0).Cells("ExpDate"))
        End Using
    End Sub
    <Fact>
    Public Sub DepositConvSavesTheTypedDepositAndEscapeDropsAnEdit()
        ' Saves the current folder setting and points it at a fresh folder for this test. The
        ' Finally block puts the old value back, even if an assertion fails.
        Dim old = Environment.GetEnvironmentVariable("ALDEVO_DB_DIR")
        Environment.SetEnvironmentVariable("ALDEVO_DB_DIR", IO.Path.Combine(IO.Path.GetTempPath(), "mr" & Guid.NewGuid().ToString("N")))
        Try
            Using f As New frmEditOtherDocDepositConv With {.SelectID = 5}
                ' Show, not ShowDialog, keeps the test on its own thread, so the grid can be
                ' driven directly without RunUI.
                f.Show()
                Dim grid = f.dgvDepositOffice
                ' Cell 1 of the row is txtDepositNumber, as in the template test above.
                grid.CurrentCellPosition = New CellPosition(0, 1)
                grid.BeginEdit(True)
                grid.Controls(0).Text = "1234"
                grid.EndEdit()
                grid.Rows(0).Cells("txtDepositDate").Value = "令和2年5月1日"
                ' Escape runs the form's CustomCancelAction: the typed change is dropped
                grid.BeginEdit(True)
                grid.Controls(0).Text = "99"
                ' &H100 is WM_KEYDOWN. Sending Escape through PreProcessMessage takes the key path
                ' the form handles before the editing control sees it.
                grid.Controls(0).PreProcessMessage(Message.Create(grid.Controls(0).Handle, &H100, New IntPtr(Keys.Escape), IntPtr.Zero))
                Assert.False(grid.IsCurrentCellInEditMode)
                ' Saves what was committed before the cancelled edit: 1234 and the date.
                f.cmdSaveClose.PerformClick()
            End Using
            ' A second screen for the same SelectID reads back what the first one saved.
            Using f As New frmEditOtherDocDepositConv With {.SelectID = 5}
                f.Show()
                ' Two rows: the saved deposit and the trailing new row.
                Assert.Equal(2, f.dgvDepositOffice.Rows.Count)
                Dim row = f.dgvDepositOffice.Rows(0)
                Assert.Equal(1, row.Cells("txtID").Value)
                ' 1234 survived and the "99" typed before Escape did not.
                Assert.Equal(1234, row.Cells("txtDepositNumber").Value)
                Assert.Equal(0, row.Cells("rdoDepositType").Value)
                Assert.Equal(#5/1/2020#, row.Cells("txtDepositDate").Value)
            End Using
        Finally
            Environment.SetEnvironmentVariable("ALDEVO_DB_DIR", old)
        End Try
    End Sub
End Class
