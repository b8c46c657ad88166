''' <summary>
''' Keeps the application's settings in the VB registry area under APP_NAME, section SYSTEM.
''' Load_Registry compares the stored Version with REGISTRY_VERSION. If it is missing or differs,
''' Init_Registry writes the new version, then loads each group with its defaults and saves it back,
''' so absent keys get created. After that, the password, operators, save folder, setup values and
''' CO2 standard gas are loaded into modData.
''' </summary>
Module modRegistry
  Public Sub Load_Registry()
    Dim value As String

    'レジストリバージョンを読み込む
    value = GetSetting(APP_NAME, "SYSTEM", "Version", "")
    ' A matching version needs no work. An empty value means no settings exist yet. Any other
    ' value is treated as an older layout and rewritten.
    Select Case value
      Case REGISTRY_VERSION
        '更新処理は不要
      Case ""
        'レジストリがないので初期作成
        modDispMessage.DispMessage_Registry_NewMake()
        Init_Registry()
        modDispMessage.DispMessage_Registry_NewMake_Finish()
      Case Else
        'レジストリ更新
        modDispMessage.DispMessage_Registry_Update()
        Init_Registry()
        modDispMessage.DispMessage_Registry_Update_Finish()
    End Select

    Reg_Load_SystemPassword()
    Reg_Load_OperatorInfo()
    Reg_Load_DataSaveFolder()
    Reg_Load_Setup()
    Reg_Load_Co2StdGas()

  End Sub
  Public Sub Init_Registry()
    'バージョン書き込み
    SaveSetting(APP_NAME, "SYSTEM", "Version", REGISTRY_VERSION)

    Reg_Init_OperatorInfo()
    Reg_Init_SaveFolder()
    Reg_Init_Setup()
    Reg_Init_Co2StdGas()

  End Sub

  Public Sub Reg_Load_SystemPassword()
    modData.SystemPassword = GetSetting(APP_NAME, "SYSTEM", "Pwd")
  End Sub
  Public Sub Reg_Init_OperatorInfo()
    Reg_Load_OperatorInfo()
    Reg_Save_OperatorInfo()
  End Sub
  Public Sub Reg_Load_OperatorInfo()
    Dim tempreg As String
    Dim str As String
    Dim i As Int16

    With modData.OperatorInfo
      ' 登録データ数
      .OperatorRegCount = CShort(GetSetting(APP_NAME, "SYSTEM", "OperatorRegCount", "0"))

      .OperatorNames = New Microsoft.VisualBasic.Collection
      'n件読み込み
      For i = 1 To .OperatorRegCount
        tempreg = "Operator" & i.ToString
        str = GetSetting(APP_NAME, "SYSTEM", tempreg, "")
        If str <> "" Then
          .OperatorNames.Add(str)
        Else
          Exit For
        End If
      Next i
      ' 前回実行時の最後に選択されたオペレータ
      .LastOperator = GetSetting(APP_NAME, "SYSTEM", "LastOperator", "")

    End With
  End Sub
  Public Sub Reg_Save_OperatorInfo()
    Dim i As Int16
    Dim tempreg As String
    With modData.OperatorInfo
      ' The Collection is indexed from 1, which matches keys Operator1 to OperatorN. Keys above N
      ' left from a longer list stay in the registry, but the new count keeps them from being
      ' read.
      .OperatorRegCount = CShort(.OperatorNames.Count)

      For i = 1 To CShort(.OperatorNames.Count)
        tempreg = "Operator" & i.ToString
        SaveSetting(APP_NAME, "SYSTEM", tempreg, .OperatorNames(i))
      Next i

      SaveSetting(APP_NAME, "SYSTEM", "OperatorRegCount", .OperatorRegCount.ToString)

      SaveSetting(APP_NAME, "SYSTEM", "LastOperator", .LastOperator.ToString)

    End With
  End Sub
  Public Sub Reg_Init_SaveFolder()
    Reg_Load_DataSaveFolder()
    Reg_Save_DataSaveFolder()
  End Sub
  Public Sub Reg_Load_DataSaveFolder()
    ' When no folder is stored, DATA_SAVE_FOLDER is used.
    modData.DataSaveFolder = GetSetting(APP_NAME, "SYSTEM", "DataSaveFolder", DATA_SAVE_FOLDER)
  End Sub
  Public Sub Reg_Save_DataSaveFolder()
    SaveSetting(APP_NAME, "SYSTEM", "DataSaveFolder", modData.DataSaveFolder)
  End Sub
  Public Sub Reg_Init_Setup()
    Reg_Load_Setup()
    Reg_Save_Setup()
  End Sub
  Public Sub Reg_Load_Setup()
    ' When the values are absent, the defaults are an interval of 1 and a K value of 1.00.
    modData.PsInfo.LogInterval = CInt(GetSetting(APP_NAME, "SYSTEM", "LogInterval", "1"))
    modData.PsInfo.K_Value = CSng(GetSetting(APP_NAME, "SYSTEM", "K_Value", "1.00"))
  End Sub
  Public Sub Reg_Save_Setup()
    SaveSetting(APP_NAME, "SYSTEM", "LogInterval", CStr(modData.PsInfo.LogInterval))
    SaveSetting(APP_NAME, "SYSTEM", "K_Value", CStr(modData.PsInfo.K_Value))
  End Sub

  Public Sub Reg_Init_Co2StdGas()
    Reg_Load_Co2StdGas()
    Reg_Save_Co2StdGas()
  End Sub

  Public Sub Reg_Load_Co2StdGas()
    ' The default is the value already in memory, so a missing key leaves Co2StdGas unchanged.
    modData.SetData.Co2StdGas = CSng(GetSetting(APP_NAME, "SYSTEM", "Co2StdGas", modData.SetData.Co2StdGas.ToString))

  End Sub

  Public Sub Reg_Save_Co2StdGas()
    SaveSetting(APP_NAME, "SYSTEM", "Co2StdGas", modData.SetData.Co2StdGas.ToString)

  End Sub

End Module
