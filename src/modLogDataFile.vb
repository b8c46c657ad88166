' Writes and reads measurement logs as Shift-JIS comma-separated text. Save_LogData writes a
' "CS_DSP" marker line, labelled header lines, a record count, and then one Co2,Temp,Humi line per
' record. Get_LogData parses such a file back into the LogFileInfo and MeasureData it names,
' rebuilding each record's timestamp from the start time and interval. Save_CSVData writes a
' separate export with numbered rows that carry date and time. Writer and reader match on the same
' Japanese labels, so a label changed in one must change in the other.
Imports System.IO
Module modLogDataFile
  Public Sub Save_LogData(ByVal FileName As String, ByRef LogFileInfo As modUserType.LogFileInfo_t, ByRef LogData() As modUserType.MeasureData_t)
    Dim sw As StreamWriter
    Dim FileTitle As String
    Dim i As Integer

    FileTitle = Path.GetFileName(FileName)
    'ファイルを開く
    sw = My.Computer.FileSystem.OpenTextFileWriter(FileName, False, System.Text.Encoding.GetEncoding("Shift-JIS"))

    sw.WriteLine("CS_DSP")
    sw.WriteLine("保存ファイル名," & FileTitle)
    sw.WriteLine("工事名," & LogFileInfo.ConstructionName)
    sw.WriteLine("測定場所," & LogFileInfo.MeasureLocation)
    sw.WriteLine("測定会社," & LogFileInfo.MeasureCompany)
    sw.WriteLine("記録者," & LogFileInfo.Person)
    sw.Write("備考")
    ' All comment items go on one line after the label, each preceded by a comma. A comment that
    ' itself contains a comma comes back from Get_LogData as two items.
    For i = 1 To LogFileInfo.Comment.Length
      sw.Write("," & LogFileInfo.Comment(i - 1))
    Next i
    sw.Write(vbCrLf)
    sw.WriteLine("記録開始日時," & LogFileInfo.LogFileData.StartDateTime.ToString(LOGFILE_DATETIME_FORMAT))
    sw.WriteLine("記録終了日時," & LogFileInfo.LogFileData.EndDateTime.ToString(LOGFILE_DATETIME_FORMAT))
    sw.WriteLine("記録間隔," & LogFileInfo.LogFileData.LogInterval.ToString())
    sw.WriteLine("データ数," & CStr(LogFileInfo.LogFileData.LogDataCount))
    For i = 1 To LogFileInfo.LogFileData.LogDataCount
      ' No timestamp is stored per row; Get_LogData rebuilds it from the start time plus the
      ' interval. LogData must hold at least LogDataCount records.
      sw.WriteLine("{0},{1},{2}", LogData(i - 1).Co2.ToString(CO2_FORMAT), LogData(i - 1).Temp.ToString(TEMP_FORMAT), LogData(i - 1).Humi.ToString(HUMI_FORMAT))
    Next i

    sw.Flush()
    sw.Close()
  End Sub
  ''' <summary>
  ''' Returns 0 on success, because the return value is never assigned on that path. Returns -1 when
  ''' the first line is not "CS_DSP" or when any step throws. Fields read before an exception keep
  ''' their new values.
  ''' </summary>
  Public Function Get_LogData(ByVal FileName As String) As Integer
    Dim culture As System.Globalization.CultureInfo = _
                      New System.Globalization.CultureInfo("ja-JP")
    Dim StrBuffer() As String
    Dim StrSplit() As String
    Dim i As Integer
    Dim j As Integer

    Dim currDateTime As DateTime
    Dim MeasureInterval As Integer
    Dim MeasureDataCount As Integer

    Try
      ' MeasureDataCount stays -1 until the "データ数" line allocates the array. A data row seen
      ' earlier would index -1, throw, and make the function return -1.
      MeasureDataCount = -1
      MeasureInterval = 0

      StrBuffer = File.ReadAllLines(FileName, System.Text.Encoding.GetEncoding("Shift-JIS"))
      ' Double quotes are stripped from every line before comparing, so quoted fields still match
      ' the labels.
      StrBuffer(0) = StrBuffer(0).Replace("""", "")

      If StrBuffer(0) = "CS_DSP" Then
        For i = 1 To UBound(StrBuffer)
          StrBuffer(i) = StrBuffer(i).Replace("""", "")
          StrSplit = StrBuffer(i).Split(CChar(","))
          Select Case StrSplit(0)
            Case "保存ファイル名"
            Case "工事名"
              LogFileInfo.ConstructionName = StrSplit(1)
            Case "測定場所"
              LogFileInfo.MeasureLocation = StrSplit(1)
            Case "測定会社"
              LogFileInfo.MeasureCompany = StrSplit(1)
            Case "記録者"
              LogFileInfo.Person = StrSplit(1)

            Case "備考"
              '　配列の数が違うので、ReDimで確保する
              ReDim LogFileInfo.Comment(StrSplit.Length - 2)
              For j = 1 To StrSplit.Length - 1
                LogFileInfo.Comment(j - 1) = StrSplit(j)
              Next j

            Case "記録開始日時"
              ' The date is parsed with ja-JP rules. It also seeds the timestamp of the first data
              ' row.
              LogFileInfo.LogFileData.StartDateTime = DateTime.Parse(StrSplit(1), culture, Globalization.DateTimeStyles.AssumeLocal)
              currDateTime = LogFileInfo.LogFileData.StartDateTime

            Case "記録終了日時"
              LogFileInfo.LogFileData.EndDateTime = DateTime.Parse(StrSplit(1), culture, Globalization.DateTimeStyles.AssumeLocal)

            Case "記録間隔"
              LogFileInfo.LogFileData.LogInterval = CInt(StrSplit(1))
              MeasureInterval = CInt(StrSplit(1))
            Case "データ数"
              LogFileInfo.LogFileData.LogDataCount = CLng(StrSplit(1))
              MeasureDataCount = 0
              ' Allocates exactly LogDataCount slots; a count of 0 gives ReDim(-1), an empty
              ' array. Any data row beyond the count throws and yields -1.
              ReDim MeasureData(CInt((LogFileInfo.LogFileData.LogDataCount - 1)))

            Case Else
              ' Any unlabelled line with exactly three fields is taken as a data row. Each row
              ' advances the time by the interval in seconds: with a 10:00:00 start and an
              ' interval of 60, rows are stamped 10:00:00, 10:01:00, and so on.
              If StrSplit.Length = 3 Then
                MeasureData(MeasureDataCount).MeasureDateTime = currDateTime
                MeasureData(MeasureDataCount).Co2 = CSng(StrSplit(0))
                MeasureData(MeasureDataCount).Temp = CSng(StrSplit(1))
                MeasureData(MeasureDataCount).Humi = CSng(StrSplit(2))

                MeasureDataCount += 1
                currDateTime = currDateTime.AddSeconds(MeasureInterval)
              End If

          End Select
        Next i
      Else
        'データを初期化
        LogFileInfo.ConstructionName = ""
        LogFileInfo.MeasureLocation = ""
        LogFileInfo.MeasureCompany = ""
        LogFileInfo.Person = ""
        ' Leaves a two-element comment array with only the first element set to an empty string.
        ReDim LogFileInfo.Comment(1)
        LogFileInfo.Comment(0) = ""
        Get_LogData = -1
      End If

    Catch ex As Exception
      Get_LogData = -1
    End Try
  End Function
  Public Sub Save_CSVData(ByVal FileName As String, ByRef LogFileInfo As modUserType.LogFileInfo_t, ByRef LogData() As modUserType.MeasureData_t)
    Dim sw As StreamWriter
    Dim i As Integer
    With LogFileInfo
      sw = My.Computer.FileSystem.OpenTextFileWriter(FileName, False, System.Text.Encoding.GetEncoding("Shift-JIS"))
      ' Writes LogFileInfo.FileName, not the FileName path argument.
      sw.WriteLine("ファイル名," & LogFileInfo.FileName)
      sw.WriteLine("工事名," & LogFileInfo.ConstructionName)
      sw.WriteLine("測定場所," & LogFileInfo.MeasureLocation)
      sw.WriteLine("測定会社," & LogFileInfo.MeasureCompany)
      sw.WriteLine("記録者," & LogFileInfo.Person)
      sw.Write("備考")
      For i = 1 To LogFileInfo.Comment.Length
        sw.Write("," & LogFileInfo.Comment(i - 1))
      Next i
      sw.Write(vbCrLf)
      sw.WriteLine("記録開始日時," & LogFileInfo.LogFileData.StartDateTime.ToString(LOGFILE_DATETIME_FORMAT))
      sw.WriteLine("記録終了日時," & LogFileInfo.LogFileData.EndDateTime.ToString(LOGFILE_DATETIME_FORMAT))
      sw.WriteLine("記録間隔," & LogFileInfo.LogFileData.LogInterval.ToString())
      ' A blank line stands where the log format has its record count.
      sw.WriteLine()
      For i = 1 To LogFileInfo.LogFileData.LogDataCount
        Dim ldd As modUserType.MeasureData_t = LogData(i - 1)
        ' Rows are numbered from 1, and date and time go in separate columns, formatted from each
        ' record's MeasureDateTime.
        sw.WriteLine(String.Format("{0},{1},{2},{3},{4},{5}", i.ToString(), ldd.MeasureDateTime.ToString(LOGDATA_DATE_FORMAT), ldd.MeasureDateTime.ToString(LOGDATA_TIME_FORMAT), ldd.Co2.ToString(CO2_FORMAT), ldd.Temp.ToString(TEMP_FORMAT), ldd.Humi.ToString(HUMI_FORMAT)))
      Next i

      sw.Flush()
      sw.Close()
    End With
  End Sub
End Module
