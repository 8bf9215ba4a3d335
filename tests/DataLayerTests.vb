' Checks DataLayer.DBClass against a real database file: which attempts InsertAttack keeps, how
' CheckIP counts recent attempts and honours the WhiteList, what BlackListIP and StatsAttack store
' and count, and how the first insert builds the file and schema. Each test prepares the file with
' NewDatabase or RemoveDatabase and reads results back as raw SQL through Query, so dates come
' back as the yyyy-MM-dd HH:mm:ss text that OleDbCommand writes for Date parameters.
Imports System.IO
Imports Mono.Data.Sqlite

Public Class DataLayerTests
    Private ReadOnly dl As New DataLayer.DBClass

    <Fact>
    Public Sub InsertAttackStoresOnlyValidAddresses()
        NewDatabase()
        dl.InsertAttack("10.0.0.1", 3, #3/4/2026 5:06:07 AM#)
        dl.InsertAttack("", 1, Now)
        ' An empty address and a 16-character one are both dropped, so only the first attempt is
        ' stored, its date kept to the second.
        dl.InsertAttack("1234567890123456", 1, Now)
        Assert.Equal("10.0.0.1|3|2026-03-04 05:06:07", Query("SELECT group_concat(IPAddress || '|' || Plugin || '|' || AttackDate) FROM Attacks"))
    End Sub

    <Fact>
    Public Sub CheckIPCountsRecentAttemptsOfOneAddressUnlessWhitelisted()
        NewDatabase()
        dl.InsertAttack("10.0.0.2", 1, Now)
        dl.InsertAttack("10.0.0.2", 2, Now.AddMinutes(-2))
        dl.InsertAttack("10.0.0.2", 1, Now.AddMinutes(-30))
        dl.InsertAttack("10.0.0.3", 1, Now)
        ' Of the first address's three attempts, only the current one and the one 2 minutes old
        ' are within 10 minutes, giving 2.
        Assert.Equal(2L, dl.CheckIP("10.0.0.2", 10))
        Assert.Equal(0L, dl.CheckIP("", 10))
        Query("INSERT INTO WhiteList (IPAddress, Note, InsertDate) VALUES ('10.0.0.2', 'office', '2026-01-01')")
        ' Once whitelisted, the address gives 0 despite its recent attempts, while the other
        ' address still gives its 1.
        Assert.Equal(0L, dl.CheckIP("10.0.0.2", 10))
        Assert.Equal(1L, dl.CheckIP("10.0.0.3", 10))
    End Sub

    <Fact>
    Public Sub CheckIPStopsCountingAnAttemptOnceItIsTheGivenMinutesOld()
        NewDatabase()
        dl.InsertAttack("10.0.0.9", 1, Now.AddMinutes(-9))
        dl.InsertAttack("10.0.0.9", 1, Now.AddMinutes(-10))
        ' At 9 minutes old an attempt still counts, but at exactly 10 it no longer does, so the
        ' result is 1.
        Assert.Equal(1L, dl.CheckIP("10.0.0.9", 10))
    End Sub

    <Fact>
    Public Sub BlackListIPStoresAddressDateAndNote()
        NewDatabase()
        dl.BlackListIP("10.0.0.4", #12/1/2026 8:00:00 PM#, "too many")
        ' BannedDate is stored as the same second-precision ISO text as AttackDate.
        Assert.Equal("10.0.0.4|2026-12-01 20:00:00|too many", Query("SELECT IPAddress || '|' || BannedDate || '|' || Note FROM BlackList"))
    End Sub

    <Fact>
    Public Sub StatsAttackCountsOneMonthAndPlugin()
        NewDatabase()
        dl.InsertAttack("10.0.0.5", 1, #3/1/2026#)
        dl.InsertAttack("10.0.0.5", 1, #3/31/2025 11:59:00 PM#)
        dl.InsertAttack("10.0.0.5", 2, #3/2/2026#)
        dl.InsertAttack("10.0.0.5", 1, #4/1/2026#)
        ' Both month-3 attempts of plugin 1 count although they fall in different years, giving 2;
        ' the month-4 attempt is left out.
        Assert.Equal(2L, dl.StatsAttack(3, 1))
        Assert.Equal(1L, dl.StatsAttack(3, 2))
        Assert.Equal(0L, dl.StatsAttack(3, 3))
    End Sub

    <Fact>
    Public Sub FirstInsertCreatesTheDatabaseThenLaterOnesStore()
        RemoveDatabase()
        dl.InsertAttack("10.0.0.6", 2, Now)
        Assert.True(File.Exists(DatabaseFile))
        ' sqlite_sequence is excluded because SQLite adds it for the AUTOINCREMENT that int
        ' IDENTITY columns become.
        Assert.Equal("Attacks,BlackList,WhiteList,Plugins", Query("SELECT group_concat(name) FROM sqlite_master WHERE type = 'table' AND name <> 'sqlite_sequence'"))
        Assert.Equal("RDP 1,MSSQL 2,FTP 3", Query("SELECT group_concat(PluginName || ' ' || PluginID) FROM Plugins"))
        ' The insert that creates the database does not store its own attempt; only the next
        ' insert does.
        Assert.Equal(0L, Query("SELECT COUNT(*) FROM Attacks"))
        dl.InsertAttack("10.0.0.6", 2, Now)
        Assert.Equal(1L, Query("SELECT COUNT(*) FROM Attacks"))
    End Sub

    <Fact>
    Public Sub AFileWithoutTablesGetsThemAndTheAttemptIsStored()
        RemoveDatabase()
        ' With a file that exists but has no tables, the same insert builds the schema and also
        ' keeps its attempt.
        SqliteConnection.CreateFile(DatabaseFile)
        dl.InsertAttack("10.0.0.7", 1, Now)
        Assert.Equal("10.0.0.7", Query("SELECT group_concat(IPAddress) FROM Attacks"))
        Assert.Equal(3L, Query("SELECT COUNT(*) FROM Plugins"))
    End Sub

    <Fact>
    Public Sub CreatingTheDatabaseAppendsDatedEntriesToTheLog()
        File.WriteAllText(LogFile, "earlier" & vbLf)
        RemoveDatabase()
        dl.InsertAttack("10.0.0.8", 1, Now)
        Dim lines = File.ReadAllLines(LogFile)
        ' The earlier line survives, so the log is appended to; a date line comes before the first
        ' message, and the schema message is the sixth line.
        Assert.Equal("earlier", lines(0))
        Assert.True(IsDate(lines(1)), lines(1))
        Assert.Equal("WinFail2Ban: Database File created succesfully !", lines(2))
        Assert.Equal("WinFail2Ban: Database Schema created succesfully !", lines(5))
    End Sub
End Class
