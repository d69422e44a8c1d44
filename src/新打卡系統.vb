' A card-punch form: reading a 10-digit card number looks up the matching user and writes one
' attendance row to ras_AttRecord. Timer2 keeps the date and time labels current, and
' TextBox2_TextChanged refreshes them too. On a match it fills Label16 and Label19, then calls
' Button1_Click through PerformClick. Button1_Click reads Label19 as the DIN and restarts Timer1,
' whose single tick clears the result labels. A single shared connection, command and reader are
' reused, so each query closes the connection before the next one opens it.
Imports System.Data.SqlClient
Public Class 新打卡系統
    Private Property MYSQL As String '資料庫    
    Dim conn As New SqlConnection
    Dim da As New SqlDataAdapter '連接資料庫
    Dim cmd As New SqlCommand
    Dim ds As New DataSet
    Dim ds1 As New DataSet
    Dim dr As SqlDataReader
    Dim DTP As String
    Dim DTP1 As String
    Dim 有無資料判別 As String = ""
    Private Sub 新打卡系統_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConString = Configuration.ConfigurationManager.ConnectionStrings("ConString").ConnectionString
        FormBorderStyle = FormBorderStyle.SizableToolWindow
        ControlBox = False
        Label1.Text = Year(Today)
        Label3.Text = Month(Today)
        ' Takes the last two characters of the formatted date, which are the zero-padded day of
        ' the month.
        Label5.Text = Microsoft.VisualBasic.Right(Format(Today, "yyyy/MM/dd"), 2)
        Label7.Text = Format(TimeOfDay, "HH:mm:ss")
        Label16.Text = ""
        Label19.Text = ""
        Button1.Text = "打卡系統運行中"
        Label20.Text = ""
        Label21.Text = ""
        Label1.BackColor = Color.Transparent
        Label2.BackColor = Color.Transparent
        Label3.BackColor = Color.Transparent
        Label4.BackColor = Color.Transparent
        Label5.BackColor = Color.Transparent
        Label6.BackColor = Color.Transparent
        Label7.BackColor = Color.Transparent
        Label8.BackColor = Color.Transparent
        Label15.BackColor = Color.Transparent
        Label16.BackColor = Color.Transparent
        Label17.BackColor = Color.Transparent
        Label19.BackColor = Color.Transparent

        ' Starts the clock refresh, and puts the cursor in the card box so a scan lands there
        ' without a click.
        Timer2.Enabled = True
        TextBox2.Focus()

    End Sub
    ''' <summary>
    ''' Fires once after each punch: it clears the name, DIN and punch text, then disables itself.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Label16.Text = ""
        Label19.Text = ""

        Button1.Text = "打卡系統運行中"
        Label20.Text = ""
        Label21.Text = ""
        Timer1.Enabled = False
    End Sub
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Label1.Text = Year(Today)
        Label3.Text = Month(Today)
        Label5.Text = Microsoft.VisualBasic.Right(Format(Today, "yyyy/MM/dd"), 2)
        Label7.Text = Format(TimeOfDay, "HH:mm:ss")
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs on every keystroke, so the lookup waits until the text is numeric and exactly 10
    ''' characters long.
    ''' </summary>
    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        Label1.Text = Year(Today)
        Label3.Text = Month(Today)
        Label5.Text = Microsoft.VisualBasic.Right(Format(Today, "yyyy/MM/dd"), 2)
        Label7.Text = Format(TimeOfDay, "HH:mm:ss")
        If IsNumeric(TextBox2.Text) Then
            If TextBox2.Text.Length = 10 Then
                If conn.State = ConnectionState.Closed Then
                    conn.ConnectionString = ConString
                    conn.Open()
                End If
                ' The text is all numeric, so it holds no LIKE wildcards and the pattern matches
                ' the card number exactly.
                MYSQL = "SELECT  使用者權限管理表.DIN, ras_Users.UserName FROM 使用者權限管理表 INNER JOIN ras_Users ON 使用者權限管理表.DIN = ras_Users.DIN 
                         WHERE (使用者權限管理表.ID卡號 LIKE @CardNo)"
                cmd.Connection = conn
                cmd.CommandText = MYSQL
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@CardNo", TextBox2.Text)
                dr = cmd.ExecuteReader
                ' Only the first matching row is used, even if several users share the card
                ' number.
                If dr.Read Then
                    Label16.Text = dr.Item("UserName").ToString
                    Label19.Text = dr.Item("DIN").ToString
                    conn.Close()
                Else
                    TextBox2.Text = ""
                    TextBox2.Focus()
                    conn.Close()
                    ' A card that matches no user records no punch.
                    Exit Sub
                End If
                ' Stopping Timer1 before Button1 starts it again gives each new punch the full
                ' display interval.
                Timer1.Enabled = False
                Button1.PerformClick()
            End If


        End If
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Timer1.Enabled = True

        ' If the table has no rows, neither read below succeeds and this "0" ends as 1. Otherwise
        ' Label21 shows the highest ID plus 1, e.g. 57 becomes 58.
        Label21.Text = "0"
        Label20.Text = "打卡時間 : " & Label1.Text & "-" & Label3.Text & "-" & Label5.Text & " " & Label7.Text
        時間_dtp.Value = Now
        Label9.Text = Format(時間_dtp.Value, "yyyy-MM-dd HH:mm:ss")
        ' Closing the connection also closes the reader left open by the card lookup, so the next
        ' command can run.
        conn.Close()
        If conn.State = ConnectionState.Closed Then
            conn.ConnectionString = ConString
            conn.Open()
        End If
        MYSQL = "SELECT ID FROM ras_AttRecord ORDER BY ID DESC"
        cmd.Connection = conn
        cmd.CommandText = MYSQL
        dr = cmd.ExecuteReader
        If dr.Read Then
            Label21.Text = dr.Item("ID")
            Label21.Text = Val(Label21.Text) + 1
        End If
        conn.Close()
        conn.Close()
        If conn.State = ConnectionState.Closed Then
            conn.ConnectionString = ConString
            conn.Open()
        End If
        MYSQL = "SELECT ID FROM ras_AttRecord ORDER BY ID DESC"
        cmd.Connection = conn
        cmd.CommandText = MYSQL
        dr = cmd.ExecuteReader
        If dr.Read() Then
            Label21.Text = dr.Item("ID")
        End If
        ' The +1 runs outside the If, so an empty table still yields 1.
        Label21.Text = Val(Label21.Text) + 1
        conn.Close()
        If conn.State = ConnectionState.Closed Then
            conn.ConnectionString = ConString
            conn.Open()
        End If

        conn.Close()
        If conn.State = ConnectionState.Closed Then
            conn.ConnectionString = ConString
            conn.Open()
        End If
        conn.Close()
        If conn.State = ConnectionState.Closed Then
            conn.ConnectionString = ConString
            conn.Open()
        End If

        ' Device, verify mode, action, attendance type and the other audit fields are fixed
        ' values. Only the DIN and the timestamps vary.
        MYSQL = "INSERT INTO ras_AttRecord (DN, DIN, Clock, VerifyMode, Action, AttTypeId, CollectDate, JobCode, Antipassback, LastUpdatedUID,  LastUpdatedDate, Remark) 
                 VALUES (N'1', @DIN, @Clock, N'0', N'1', N'H01', 
                         @CollectDate, 0, 0, 0, @LastUpdatedDate, N'')"
        cmd.Connection = conn
        cmd.CommandText = MYSQL
        cmd.Parameters.Clear()
        ' An empty DIN is stored if Button1 is clicked directly, without a card lookup.
        cmd.Parameters.AddWithValue("@DIN", Label19.Text)
        cmd.Parameters.AddWithValue("@Clock", Label9.Text)
        ' CollectDate and LastUpdatedDate get the date only, with no time of day.
        cmd.Parameters.AddWithValue("@CollectDate", Today)
        cmd.Parameters.AddWithValue("@LastUpdatedDate", Today)
        dr = cmd.ExecuteReader
        conn.Close()

        ' Clearing the box fires TextChanged again, but the empty text fails IsNumeric, so nothing
        ' else runs.
        TextBox2.Text = ""
        TextBox2.Focus()
    End Sub
End Class
