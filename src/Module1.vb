''' <summary>
''' Holds shared interval and timeout counters and a measurement record type, and reads or writes
''' the Person field of SetData under registry key "CS-DSP", section "Settings", value "Person".
''' </summary>
Module Module1

  Private RegKey As String
  Public TimerIntervalCount As System.Int16
  Public TimerTimeoutCount As System.Int16
  Public CommTimeoutCount As System.Int16

  Public Structure St_MeasureData
    Public MeasureDate As String
    Public MeasureTime As String
    Public DataFlag As Short
    Public Velo_V As Single
    Public Temp_V As Single
  End Structure
  Public Sub LoadData()

    RegKey = "CS-DSP"

    With SetData
      .Person = GetSetting(RegKey, "Settings", "Person")
    End With


  End Sub
  Public Sub SaveData()

    RegKey = "CS-DSP"

    With SetData
      SaveSetting(RegKey, "Settings", "Person", .Person)
    End With

  End Sub
End Module
