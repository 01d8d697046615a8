' Turns the date and time in the GBJ globals into adjusted values in the G globals. It either
' copies them unchanged or corrects them using two database tables. The correcting path looks up a
' signed h:m:s offset for the place chosen in the main form, adds it, then uses the new month and
' day to look up a signed m:s correction, adds that and rounds to the minute.
Option Compare Text
Imports System.Data.OleDb

Partial Module ModTaiyangshi
    ''' <summary>
    ''' When True, subChangetysh skips both lookups and copies the GBJ values straight into the G
    ''' globals.
    ''' </summary>
    Public gbweizhishengfen As Boolean
    Public GBJHour, GBJMinute As Int16
    Public GstrJingdu, GstrWeidu As String
    Public teststr As String
    Public Sub subChangetysh()
        Dim strShicha, strJingdu, strRiqi, strXiushishich As String
        Dim dttysh, dttysh1 As Date
        Dim modebijishu, modebiri As Integer
        strShicha = ""
        strJingdu = ""
        strXiushishich = ""
        If gbweizhishengfen = True Then
            Gyear = GBJyear
            GMonth = GBJMonth
            GDay = GBJDay
            GHour = GBJHour
            GMinute = GBJMinute
        Else
            Dim connectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
    "Data Source=" + gstrDataFileName + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

            Dim str0 As String = "SELECT jingdu, shicha, weidu from JingWeiShich WHERE diqu = ? "

            Using connection As New OleDbConnection(connectionString)
                Dim command As New OleDbCommand(str0, connection)
                ' The key is the province text joined directly to the county text, with no
                ' separator.
                command.Parameters.AddWithValue("", frmMain.ComboBoxPro.Text + frmMain.ComboBoxCou.Text)
                Try
                    connection.Open()

                    Dim oledbreader As OleDbDataReader = command.ExecuteReader()
                    ' If several rows match, the last row read sets the values; if none match, the
                    ' variables keep their earlier values.
                    While oledbreader.Read()
                        GstrJingdu = CStr(oledbreader(0))
                        strShicha = CStr(oledbreader(1))
                        GstrWeidu = CStr(oledbreader(2))
                    End While
                    oledbreader.Close()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Return
                End Try
            End Using
            Try
                ' If CDate cannot parse the date, a message is shown and the G globals are left
                ' unchanged.
                dttysh = CDate(GBJyear & "-" & GBJMonth & "-" & GBJDay & " " & GBJHour & ":" & GBJMinute & ":0")
            Catch ex As Exception
                MessageBox.Show("日期不对，请重新输入。")
                Return
            End Try
            ' The offset is added first because it can move the date into another day or month,
            ' which changes the key for the second lookup.
            dttysh1 = DateAdd(DateInterval.Second, funcChangeShchTomiao(strShicha), dttysh)
            modebijishu = dttysh1.Month
            modebiri = dttysh1.Day
            If modebiri > 9 Then
                strRiqi = CStr(modebiri)
            Else
                strRiqi = "0" + CStr(modebiri)
            End If
            ' The month is not padded but the day is, so March 5 gives the key 3月05日.
            strRiqi = modebijishu.ToString + "月" + strRiqi + "日"

            '查找修时，时差
            str0 = "SELECT shijian from PingToZhen WHERE riqi = ? "
            Using connection As New OleDbConnection(connectionString)
                Dim command As New OleDbCommand(str0, connection)
                command.Parameters.AddWithValue("", strRiqi)
                Try
                    connection.Open()
                    Dim oledbreader As OleDbDataReader = command.ExecuteReader()
                    While oledbreader.Read()
                        strXiushishich = CStr(oledbreader(0))
                    End While
                    oledbreader.Close()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Return
                End Try
            End Using
            '修正时间。要先算时差，再粗岁。因为时差后，不仅是时分秒，还有日月呢。
            Dim dttysh2 As Date
            dttysh2 = DateAdd(DateInterval.Second, funcChangeXiuzhshiTomiao(strXiushishich), dttysh1)
            ' Rounds to the nearest minute: 12:34:30 becomes 12:35, and 12:34:29 stays 12:34
            ' because the seconds are dropped below.
            If dttysh2.Second < 30 Then
            Else
                dttysh2 = DateAdd(DateInterval.Minute, 1, dttysh2)
            End If
            Gyear = dttysh2.Year
            GMonth = dttysh2.Month
            GDay = dttysh2.Day
            GHour = dttysh2.Hour
            GMinute = dttysh2.Minute
        End If
    End Sub
    ''' <summary>
    ''' Expects a sign character followed by h:m:s, so -00:12:30 gives 12*60+30 = 750, which becomes
    ''' -750 seconds.
    ''' </summary>
    Public Function funcChangeShchTomiao(ByVal strshicha As String) As Double
        Dim ch, mib(), ch1 As String
        ch = Mid(strshicha, 1, 1)
        ch1 = Mid(strshicha, 2)
        mib = Split(ch1, ":")
        Return CDbl(ch & CStr(CDbl(mib(0)) * 3600 + CDbl(mib(1)) * 60 + CDbl(mib(2))))
    End Function
    ''' <summary>
    ''' Same pattern with only minutes and seconds: +3:15 gives 3*60+15 = 195 seconds.
    ''' </summary>
    Public Function funcChangeXiuzhshiTomiao(ByVal strshicha As String) As Double
        Dim ch, mib(), ch1 As String
        ch = Mid(strshicha, 1, 1)
        ch1 = Mid(strshicha, 2)
        mib = Split(ch1, ":")
        Return CDbl(ch & CStr(CDbl(mib(0)) * 60 + CDbl(mib(1))))
    End Function
End Module
