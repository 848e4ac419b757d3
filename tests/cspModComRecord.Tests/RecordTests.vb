''' <summary>
''' Exercises the row readers gdReadFromRs, chReadFromRs and laReadFromRs, and the reader-based
''' gdRecord.CreateStructByDataReader, against generated one-row tables. RowFor builds a row with a
''' column for every public field, then each test overrides a few cells and checks the converted
''' fields. Text is expected trimmed and NULL text empty, while numbers are parsed from text. A NULL
''' number or a missing column must throw.
''' </summary>
Public Class RecordTests
    ' A one-row table with a text column prefix & name for every public field of T. Text fields
    ' hold their lower-case name padded with spaces, numeric fields "7".
    Private Shared Function RowFor(Of T)(prefix As String) As DataRow
        Dim table As New DataTable()
        Dim values As New List(Of Object)
        For Each f As FieldInfo In GetType(T).GetFields()
            table.Columns.Add(prefix & f.Name.ToLower())
            ' Every non-string field gets "7", so any numeric field left alone reads back as 7,
            ' which the jrAuto, gdAuto and chAuto checks rely on.
            values.Add(If(f.FieldType Is GetType(String), "  " & f.Name.ToLower() & "  ", "7"))
        Next
        ' Rows.Add appends the row and returns it, and the row keeps its Table link, which the
        ' missing-column test later uses.
        Return table.Rows.Add(values.ToArray())
    End Function

    <Fact>
    Public Sub GdReadFromRsTrimsTextAndLeavesJuminAndSignsEmpty()
        Dim row As DataRow = RowFor(Of gdRecord)("gd_")
        row("gd_auto") = "12"
        row("gd_chamgo") = DBNull.Value
        Dim rec As gdRecord = gdReadFromRs(row)
        Assert.Equal(12.0, rec.Auto)
        Assert.Equal(7.0, rec.jrAuto)
        Assert.Equal("suname", rec.Suname)
        Assert.Equal("ordergubun", rec.orderGubun)
        Assert.Equal("", rec.Chamgo)
        ' The Jumin, acSign and opCert columns hold padded text, yet the reader is expected to
        ' leave these fields empty.
        Assert.Equal("", rec.Jumin)
        Assert.Equal("", rec.acSign)
        Assert.Equal("", rec.opCert)
    End Sub

    <Fact>
    Public Sub ChReadFromRsConvertsNumbersAndReadsNullTextAsEmpty()
        Dim row As DataRow = RowFor(Of chRecord)("ch_")
        ' This value exceeds Int32.MaxValue (2147483647), so orderChongto must be read as a 64-bit
        ' number.
        row("ch_orderchongto") = "3000000000"
        ' The numeric conversion tolerates surrounding spaces, so " 2 " yields 2.0.
        row("ch_outage") = " 2 "
        row("ch_oyongbup") = DBNull.Value
        row("ch_chamgo") = DBNull.Value
        Dim rec As chRecord = chReadFromRs(row)
        Assert.Equal(7.0, rec.gdAuto)
        Assert.Equal(7, rec.Dup1)
        Assert.Equal(3000000000L, rec.orderChongto)
        Assert.Equal(2.0, rec.Outage)
        Assert.Equal("", rec.oYongbup)
        Assert.Equal("", rec.Chamgo)
        Assert.Equal("osutak", rec.oSutak)
        Assert.Equal("accert", rec.acCert)
        Assert.Equal("", rec.acSign)
    End Sub

    <Fact>
    Public Sub LaReadFromRsReadsTheRow()
        Dim row As DataRow = RowFor(Of laRecord)("la_")
        row("la_danwi") = DBNull.Value
        Dim rec As laRecord = laReadFromRs(row)
        Assert.Equal(7.0, rec.chAuto)
        Assert.Equal(7, rec.equipLink)
        Assert.Equal("barno", rec.barNo)
        Assert.Equal("", rec.Danwi)
        Assert.Equal("opcert", rec.opCert)
        Assert.Equal("", rec.opSign)
    End Sub

    <Fact>
    Public Sub ReadersRejectAMissingColumnAndANullNumber()
        Dim cases As (Prefix As String, Row As DataRow, Read As Action(Of DataRow))() = {
            ("gd_", RowFor(Of gdRecord)("gd_"), Sub(r) gdReadFromRs(r)),
            ("ch_", RowFor(Of chRecord)("ch_"), Sub(r) chReadFromRs(r)),
            ("la_", RowFor(Of laRecord)("la_"), Sub(r) laReadFromRs(r))}
        For Each c In cases
            c.Row(c.Prefix & "auto") = DBNull.Value
            Assert.Throws(Of InvalidCastException)(Sub() c.Read(c.Row))
            ' Auto is restored before etc10 is removed, so the ArgumentException comes from the
            ' missing column and not from the NULL number.
            c.Row(c.Prefix & "auto") = "1"
            c.Row.Table.Columns.Remove(c.Prefix & "etc10")
            Assert.Throws(Of ArgumentException)(Sub() c.Read(c.Row))
        Next
        Dim ch As DataRow = RowFor(Of chRecord)("ch_")
        ch("ch_outage") = DBNull.Value
        Assert.Throws(Of InvalidCastException)(Sub() chReadFromRs(ch))
    End Sub

    <Fact>
    Public Sub CreateStructByDataReaderFillsFieldsByName()
        Dim table As New DataTable()
        For Each name As String In {"Auto", "Suname", "Orderday", "Ib", "Te", "PickupedCount", "chminymd"}
            table.Columns.Add(name)
        Next
        ' Te is NULL, so it keeps the Boolean default False. Chart has no column, so it stays
        ' Nothing.
        table.Rows.Add("12", "Kim", "1,,3,", "true", DBNull.Value, "4", "20260101")
        Dim reader As IDataReader = table.CreateDataReader()
        ' The reader has to be advanced onto the row before CreateStructByDataReader can map it.
        Assert.True(reader.Read())
        Dim rec As gdRecord = gdRecord.CreateStructByDataReader(reader)
        Assert.Equal(12.0, rec.Auto)
        Assert.Equal("Kim", rec.Suname)
        Assert.True(rec.Ib)
        Assert.False(rec.Te)
        Assert.Equal(4, rec.PickupedCount)
        Assert.Equal("20260101", rec.chMinYmd)
        ' Empty entries between commas are dropped, so "1,,3," gives {"1","3"}.
        Assert.Equal({"1", "3"}, rec.OrderDays)
        Assert.Null(rec.Chart)
    End Sub

    <Fact>
    Public Sub OrderDaysSplitsOnCommasIntoANewList()
        Dim rec As New gdRecord()
        Assert.Empty(rec.OrderDays)
        rec.Orderday = "1,,3, 4,"
        ' Items are not trimmed, so " 4" keeps its leading space.
        Assert.Equal({"1", "3", " 4"}, rec.OrderDays)
        ' Clearing the returned list leaves the count at 3, so each read of OrderDays builds a
        ' fresh list from Orderday.
        rec.OrderDays.Clear()
        Assert.Equal(3, rec.OrderDays.Count)
    End Sub
End Class
