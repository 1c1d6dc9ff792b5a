' Stand-in for the maker's device library MELDAREL and the NEO unit behind it (see README).
' The types shared by every group of windows: data versions, models, results, device info,
' system status, Ethernet settings, the extension's link to its master, log entries and the
' file transfer status. Each group's own types sit in its NEO240EN.<group>.vb file.

Namespace MELDAREL.Device

    Partial Public Class NEO240EN

        ''' <summary>
        ''' Index of a data version in pvneo / pvdll. ALL (and its other names) asks for all of them.
        ''' </summary>
        Public Enum NEO_DATA_VERSIONS
            DATA_VER_DEVICE_INFO = 0
            DATA_VER_ETHERNET = 1
            ADAU = 2
            NEO_VERSION_D = 2
            CONFIG = 3
            EVENTS_VERSION = 4
            audioRecords = 5
            etx_comm = 6
            CLIENT_GPIO_DATA_VERSION = 7
            NEO_VER_SERIAL_PORT_CONFIG = 8
            NEO_VER_VCC_CONFIG = 9
            DATA_VERSION_ACSI_CONFIG = 10
            feo_current = 11
            GroupsData = 12
            SoundData = 13
            NEDV_COMPLEX_SETTINGS_FOR_DLL = 14
            Am_neoFLEX_2_00 = 15
            VERSION_EXTENSION = 16
            ZoneMgr_Extended = 41
            NEDV_ZM = 41
            ALL = 1234
            AllData = 1234
            DATAv001234 = 1234
        End Enum

        Public Enum NEO_DEVICE_MODELS
            UNKNOWN = 0
            NEO240EN = 1
            MODEL_FLEXNET = 1
            MODEL_STANDALONE = 2
            NEO8120E_REV1 = 3
            MODEL_8120e = 3
            NEO4250E = 4
            MODEL_4250e = 4
            NEO4250E_020 = 5
            NEO2500E = 6
            MODEL_2500e = 6
        End Enum

        Public Enum NEO_RESULT
            RESULT_ERROR = 0
            success = 1
            RESULT_OK = 1
            NEO_RESULT_OK = 1
        End Enum

        Public Structure sNEO240EN_SCREEN_SAVER
            Public enable As Boolean
            Public hiLevel As Byte
            Public loLevel As Byte
        End Structure

        Public Structure sNEO240EN_DEVICE_INFO
            Public modelo As String
            Public modelCode As NEO_DEVICE_MODELS
            Public master As Boolean
            Public extension As Boolean
            Public outputsCount As Byte
            Public etxFwVer As Integer
            Public bootloader_ver As String
            Public ap_ver As String
            Public so_ver As String
            Public build As Integer
            Public serial As String
            Public place As String
            Public mac() As Byte
            Public installationVersion As UInteger
            Public passL2 As String
            Public passL3 As String
            Public passL2Enable As Boolean
            Public passL3Enable As Boolean
            Public sysUnderSimeControl As Boolean
            Public PA_MIC_in_VA_Enable As Boolean
            Public PA_SRC_in_VA_Enable As Boolean
            Public PA_SRC_in_Batt_Enable As Boolean
            Public Ptt_ding_dong_in_PA As Boolean
            Public Ptt_ding_dong_in_VA As Boolean
            Public Ptt_supervision_disabled As Boolean
            Public Disable_system_beep As Boolean
            Public Disable_dinamic_limiters As Boolean
            Public enablePortXAudioOnEMG As Boolean
            Public enablePortXDataOnEMG As Boolean
            Public enableUserLog As Boolean
            Public ScreenSaver As sNEO240EN_SCREEN_SAVER
            Public conductorPriority As Byte
        End Structure

        Public Structure sNEO240EN_SYSTEM_STATUS
            Public EMG_Active As Boolean
            Public FLT_Active As Boolean
            Public DIS_Active As Boolean
            Public ACSI_Mode As Boolean
            Public EMG_From_ECI As Boolean
            Public EMG_From_Event As Boolean
            Public EMG_From_FR As Boolean
            Public EMG_From_NET As Boolean
            Public EMG_Beep_Active As Boolean
            Public FLT_Beep_Active As Boolean
            Public Test_Mode As Boolean
            Public EMG_Source_ALERT As Boolean
            Public EMG_Source_EMIC As Boolean
            Public EMG_Source_EVAC As Boolean
            Public Record_Playing As Boolean
        End Structure

        Public Structure sNEO240EN_ETH_CONFIG
            Public ip() As Byte
            Public mask() As Byte
            Public gateway() As Byte
            Public dns() As Byte
            Public vlan_datos As UShort
            Public vlan_audio As UShort
        End Structure

        ''' <summary>An extension's link to its master.</summary>
        Public Structure sNEO240EN_FLEXNET_SLAVES_CONFIG
            Public linkedToAMaster As Boolean
            Public masterIP() As Byte
            Public linkActive As Boolean
        End Structure

        Public Structure stNEO_LOG_ENTRY
            Public fecha As Date
            Public text As String
        End Structure

        Public Structure sNEO240EN_FILE_TRANSFER_STATUS
            Public sending As Boolean
            Public recieving As Boolean
            Public progress As Integer
            Public elapsedTime As TimeSpan
            Public remoteFileName As String
        End Structure

        ''' <summary>
        ''' The unit's whole configuration. Every group adds its parts in its own file.
        ''' </summary>
        Partial Public Structure sNEO240EN_NEO_CONFIG
            Public deviceInfo As sNEO240EN_DEVICE_INFO
            Public systemStatus As sNEO240EN_SYSTEM_STATUS
            Public ethConfig As sNEO240EN_ETH_CONFIG
            Public flexnetSlaveConfig As sNEO240EN_FLEXNET_SLAVES_CONFIG
        End Structure

    End Class

End Namespace
