Module Module1
    'The connection string that 新打卡系統_Load reads from App.config.
    Public ConString As String
End Module
