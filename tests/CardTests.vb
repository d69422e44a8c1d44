'Swiping cards and recording punches, with the SQL Server stand-in running (test.sh starts it).
Public Class CardTests

    'Runs SQL through SqlClient at the program's own connection string, values as @p0, @p1, …
    Private Shared Function Query(sql As String, ParamArray values() As Object) As DataTable
        ' Each call opens its own connection from the program's ConString, the same connection
        ' string the form reads.
        Using conn As New SqlConnection(ConfigurationManager.ConnectionStrings("ConString").ConnectionString),
              command As New SqlCommand(sql, conn)
            For i = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Dim table As New DataTable
            conn.Open()
            ' Statements without a result set, such as the DELETEs and INSERTs, leave the table
            ' empty, and their callers ignore it.
            table.Load(command.ExecuteReader())
            Return table
        End Using
    End Function

    Public Sub New()
        ' xUnit builds a new instance for every test, so each test starts from empty tables
        ' holding only user 1001 and card 0012345678 mapped to that user.
        Query("DELETE FROM ras_AttRecord; DELETE FROM ras_Users; DELETE FROM 使用者權限管理表")
        Query("INSERT INTO ras_Users (DIN, UserName) VALUES (@p0, @p1)", "1001", "王小明")
        Query("INSERT INTO 使用者權限管理表 (DIN, ID卡號) VALUES (@p0, @p1)", "1001", "0012345678")
    End Sub

    'Types the characters one by one, as the card reader does.
    Private Shared Sub Swipe(form As 新打卡系統, card As String)
        ' Each appended character changes Text, so the form sees every partial value from one
        ' character up to the full ten, as it would from the reader.
        For Each character In card
            form.TextBox2.Text &= character
        Next
    End Sub

    <Fact>
    Public Sub KnownCardShowsTheEmployeeAndRecordsThePunch()
        Using form As New 新打卡系統
            form.Show()
            Swipe(form, "0012345678")
            Assert.Equal("王小明", form.Label16.Text)
            Assert.Equal("1001", form.Label19.Text)
            Assert.StartsWith("打卡時間 : " & Year(Today) & "-", form.Label20.Text)
            Assert.Equal("", form.TextBox2.Text)
            Dim row = Query("SELECT * FROM ras_AttRecord").Rows.Cast(Of DataRow).Single()
            ' Clock is compared through Label9, so the form must show the punch time to the second
            ' as yyyy-MM-dd HH:mm:ss. Every other column is compared as text.
            Assert.Equal({"1", "1001", form.Label9.Text, "0", "1", "H01", "0", "0", "0", ""},
                         {row!DN, row!DIN, Format(row!Clock, "yyyy-MM-dd HH:mm:ss"), row!VerifyMode, row!Action,
                          row!AttTypeId, row!JobCode, row!Antipassback, row!LastUpdatedUID, row!Remark}.Select(Function(v) CStr(v)))
            Assert.Equal(Today, row!CollectDate)
            Assert.Equal(Today, row!LastUpdatedDate)
        End Using
    End Sub

    <Fact>
    Public Sub InputThatIsNoCardDoesNothing()
        Using form As New 新打卡系統
            form.Show()
            ' "123" is too short and "abcdefghij" has no digits, so both must stay in the box with
            ' no punch shown. The ten unknown digits after the loop are cleared but record
            ' nothing.
            For Each typed In {"123", "abcdefghij"}
                form.TextBox2.Text = ""
                Swipe(form, typed)
                Assert.Equal(typed, form.TextBox2.Text)
                Assert.Equal("", form.Label20.Text)
            Next
            form.TextBox2.Text = ""
            Swipe(form, "9999999999")
            Assert.Equal("", form.TextBox2.Text)
            Assert.Equal("", form.Label16.Text)
            Assert.Equal(0, Query("SELECT ID FROM ras_AttRecord").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Button1ShowsTheNextId()
        Using form As New 新打卡系統
            form.Show()
            form.Button1.PerformClick()
            Assert.Equal("1", form.Label21.Text)
            ' Rows(0) needs a record to exist, so the first click must have written one. The
            ' second click must then show the highest ID plus one.
            Dim highest = Query("SELECT ID FROM ras_AttRecord ORDER BY ID DESC").Rows(0)!ID
            form.Button1.PerformClick()
            Assert.Equal(CStr(highest + 1), form.Label21.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DisplayClearsFiveSecondsAfterThePunch()
        Using form As New 新打卡系統
            form.Show()
            Swipe(form, "0012345678")
            ' The labels must still show the punch at 4.5 seconds and be cleared by 5.5 seconds.
            FormTests.Pump(4500)
            Assert.Equal("王小明", form.Label16.Text)
            FormTests.Pump(1000)
            Assert.Equal({"", "", ""}, {form.Label16.Text, form.Label19.Text, form.Label20.Text})
        End Using
    End Sub
End Class
