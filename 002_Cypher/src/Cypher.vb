' Names the Mode numbers that PresetMode and PresetMode_Text branch on, from 0 (Confirm_Mode) to
' 14 (No_Internet_EHF_Mode), one value per preset dialog.
Partial Public Class Cypher

#Region "Enumerators"
#Region "Macro"
    Public Enum Result
        Confirm_Mode = 0
        Del_Custom_Mode = 1
        Dialog_Mode = 2
        Error_Mode = 3
        Exit_Mode = 4
        Reset_Mode = 5
        SetTime_Mode = 6
        SyncTime_Mode = 7
        Theme_Mode = 8
        UAC_ConfirmSync_mode = 9
        MinExit_Mode = 10
        Internet_Connection_Mode = 11
        SingleInstance_Mode = 12
        Install_EHF_Mode = 13
        No_Internet_EHF_Mode = 14
    End Enum
#End Region
#End Region

End Class
