Imports AuctionToteBoard
Imports GALRARIX.Import

Public Class ToteBoardTests

    ''' <summary>
    ''' ReadConfigInfo and SaveConfigInfo take no path, so the file is written beside the test
    ''' program, where the assertions show it is read.
    ''' </summary>
    Private Shared ReadOnly ConfigPath As String = Application.StartupPath & "\" & "ToteConfig.xml"

    <Fact>
    Public Sub ConfigurationIsReadSavedAndReadBack()
        ' auctionInfo and auctionDate carry only left and top.
        File.WriteAllText(ConfigPath, "<toteConfig><coverImage><left>1</left><top>2</top><height>30</height><width>40</width></coverImage>" &
            "<decisionDashboard><left>5</left><top>6</top><height>70</height><width>80</width></decisionDashboard>" &
            "<chatDashboard><left>9</left><top>10</top><height>11</height><width>12</width></chatDashboard>" &
            "<auctionInfo><left>13</left><top>14</top></auctionInfo><auctionDate><left>15</left><top>16</top></auctionDate></toteConfig>")
        Try
            Dim config As New ConfigurationInfo
            config.ReadConfigInfo()
            Assert.Equal(New Point(1, 2), config.CoverImage.Location)
            Assert.Equal(80, config.DecisionDashboard.SizeWidth)
            Assert.Equal(New Point(15, 16), config.AuctionDate.Location)
            ' A successful read sets LastRead to today.
            Assert.Equal(Today, config.LastRead)

            config.ChatDashboard.Location.X = 99
            config.ChatDashboard.SizeHeight = 101
            config.AuctionInfo.Location.Y = 102
            ' Three values are changed and saved. The read-back shows the changes, and every
            ' untouched value keeps what the file held.
            config.SaveConfigInfo(config)

            Dim readBack As New ConfigurationInfo
            readBack.ReadConfigInfo()
            Assert.Equal(New Point(99, 10), readBack.ChatDashboard.Location)
            Assert.Equal(101, readBack.ChatDashboard.SizeHeight)
            Assert.Equal(12, readBack.ChatDashboard.SizeWidth)
            Assert.Equal(New Point(13, 102), readBack.AuctionInfo.Location)
            Assert.Equal(New Point(5, 6), readBack.DecisionDashboard.Location)
            Assert.Equal(30, readBack.CoverImage.SizeHeight)
        Finally
            File.Delete(ConfigPath)
        End Try
    End Sub

    <Fact>
    Public Sub ConfigurationMissingAnElementFailsAndKeepsLastRead()
        File.WriteAllText(ConfigPath, "<toteConfig><coverImage><left>1</left><top>2</top><height>3</height><width>4</width></coverImage></toteConfig>")
        Try
            Dim config As New ConfigurationInfo
            ' The file lacks decisionDashboard and the elements after it. Reading throws, and
            ' LastRead keeps its initial Date.MinValue.
            Assert.ThrowsAny(Of Exception)(Sub() config.ReadConfigInfo())
            Assert.Equal(Date.MinValue, config.LastRead)
        Finally
            File.Delete(ConfigPath)
        End Try
    End Sub

    <Theory>
    <InlineData(40, 50, 40, 50)>
    <InlineData(400, 500, 50, 62)>
    <InlineData(500, 100, 62, 12)>
    Public Sub AspectRatioFitsTheSizeIntoTheBox(width As Integer, height As Integer, scaledWidth As Integer, scaledHeight As Integer)
        ' 40x50 is kept as it is. 400x500 and 500x100 are scaled down with their proportions kept,
        ' and both come out with their longer side 62.
        Dim ratio As New AspectRatio(New Size(width, height))
        Assert.Equal(New Size(scaledWidth, scaledHeight), ratio.ScaledSize)
    End Sub

    <Fact>
    Public Sub DelimitedParsersReadRowsByColumnName()
        Dim path As String = IO.Path.GetTempFileName()
        Try
            ' The quoted "Chair, oak" stays one field. The ",," row is dropped, leaving two rows.
            ' "2,Table," has an empty price.
            File.WriteAllText(path, "lot,desc,price" & vbLf & "1,""Chair, oak"",10" & vbLf & ",," & vbLf & "2,Table,")
            Dim comma As New ParserDelimitedComma
            comma.LoadRowsFromFile(path)
            ' Columns are matched by header name, not by position. A name missing from the header
            ' gives "" in each row.
            Dim rows = comma.ParseByColumnNames(New List(Of String) From {"desc", "lot", "missing"})
            Assert.Equal(2, rows.Count)
            Assert.Equal("Chair, oak", rows(0)("desc"))
            Assert.Equal("2", rows(1)("lot"))
            Assert.Equal("", rows(1)("missing"))

            ' In the tab file, the comma in "Lamp, brass" is ordinary text, not a separator.
            File.WriteAllText(path, "lot" & vbTab & "desc" & vbLf & "7" & vbTab & "Lamp, brass")
            Dim tab As New ParserDelimitedTab
            tab.LoadRowsFromFile(path)
            Assert.Equal("Lamp, brass", tab.ParseByColumnNames(New List(Of String) From {"desc"})(0)("desc"))
        Finally
            File.Delete(path)
        End Try
    End Sub

End Class
