''' <summary>
''' Defines two nested value types for application settings, all kept as strings. root wraps a
''' single xmlSetting through elemSetting. xmlSetting exposes each setting as a get/set property
''' over its own private field, with no validation or conversion. Because both are structures,
''' assigning either one copies every field. Code reading or changing settings therefore works on
''' copies and must assign them back to keep changes.
''' </summary>
Public Class clsXmlTemplate
    ''' <summary>
    ''' A new root's elemSetting is a default xmlSetting in which every string is Nothing, not empty
    ''' text.
    ''' </summary>
    Public Structure root '記録ファイル識別子
        Private pSetting As xmlSetting
        ''' <summary>
        ''' The getter returns a copy, so r.elemSetting.PtName = "A" is rejected by the compiler.
        ''' Instead, copy out with s = r.elemSetting, set s.PtName = "A", then store it back with
        ''' r.elemSetting = s.
        ''' </summary>
        Public Property elemSetting() As xmlSetting
            Get
                Return pSetting
            End Get
            Set(ByVal value As xmlSetting)
                pSetting = value
            End Set
        End Property
    End Structure
    ''' <summary>
    ''' Any text is accepted and returned unchanged, including Nothing. Turning a value into a
    ''' number, time or path is left entirely to the code that reads it.
    ''' </summary>
    Public Structure xmlSetting
        ''' <summary>
        ''' Both port numbers are stored as text. A reader that needs a number must parse it, and
        ''' parsing fails on Nothing or on non-digit text.
        ''' </summary>
        Private strCableWrenchPortNo As String
        Private strWirelessWrenchPortNo As String
        Private strPtName As String
        Private strEncryption As String
        ''' <summary>
        ''' Values that look numeric, such as ViewTime, SnugTorque and NumberOfWrench, are kept as
        ''' text as well. Nothing here limits their range or format.
        ''' </summary>
        Private strViewTime As String
        Private strTransferType As String
        Private strSnugTorque As String
        Private strNumberOfWrench As String
        Private strOrderWrenchId As String
        Private strSavePtName As String

        Private strAutoSaveUmu As String
        Private strAutoSavePath As String
        Private strAutoSaveClear As String
        ''' <summary>
        ''' Three independent hour/minute pairs. Nothing checks that an hour lies within 0 to 23 or
        ''' a minute within 0 to 59, or that both halves of a pair are set together.
        ''' </summary>
        Private strAutoSaveHour1 As String
        Private strAutoSaveMinute1 As String
        Private strAutoSaveHour2 As String
        Private strAutoSaveMinute2 As String
        Private strAutoSaveHour3 As String
        Private strAutoSaveMinute3 As String
        Private strStartWrenchMode As String
        ''' <summary>
        ''' BackupTime and StartWrenchMode have no fixed format here; whatever string is assigned is
        ''' stored as is.
        ''' </summary>
        Private strBackupTime As String

        ''' <summary>
        ''' FreeWordUmu and FreeWord are separate fields, so setting one never changes or clears the
        ''' other.
        ''' </summary>
        Private strFreeWordUmu As String
        Private strFreeWord As String

        Public Property CableWrenchPortNo() As String
            Get
                Return strCableWrenchPortNo
            End Get
            Set(ByVal value As String)
                strCableWrenchPortNo = value
            End Set
        End Property

        Public Property WirelessWrenchPortNo() As String
            Get
                Return strWirelessWrenchPortNo
            End Get
            Set(ByVal value As String)
                strWirelessWrenchPortNo = value
            End Set
        End Property

        Public Property PtName() As String
            Get
                Return strPtName
            End Get
            Set(ByVal value As String)
                strPtName = value
            End Set
        End Property

        Public Property Encryption() As String
            Get
                Return strEncryption
            End Get
            Set(ByVal value As String)
                strEncryption = value
            End Set
        End Property

        Public Property ViewTime() As String
            Get
                Return strViewTime
            End Get
            Set(ByVal value As String)
                strViewTime = value
            End Set
        End Property

        Public Property TransferType() As String
            Get
                Return strTransferType
            End Get
            Set(ByVal value As String)
                strTransferType = value
            End Set
        End Property

        Public Property SnugTorque() As String
            Get
                Return strSnugTorque
            End Get
            Set(ByVal value As String)
                strSnugTorque = value
            End Set
        End Property

        Public Property NumberOfWrench() As String
            Get
                Return strNumberOfWrench
            End Get
            Set(ByVal value As String)
                strNumberOfWrench = value
            End Set
        End Property

        Public Property OrderWrenchId() As String
            Get
                Return strOrderWrenchId
            End Get
            Set(ByVal value As String)
                strOrderWrenchId = value
            End Set
        End Property

        Public Property SavePtName() As String
            Get
                Return strSavePtName
            End Get
            Set(ByVal value As String)
                strSavePtName = value
            End Set
        End Property

        Public Property AutoSaveUmu() As String
            Get
                Return strAutoSaveUmu
            End Get
            Set(ByVal value As String)
                strAutoSaveUmu = value
            End Set
        End Property

        Public Property AutoSavePath() As String
            Get
                Return strAutoSavePath
            End Get
            Set(ByVal value As String)
                strAutoSavePath = value
            End Set
        End Property

        Public Property AutoSaveClear() As String
            Get
                Return strAutoSaveClear
            End Get
            Set(ByVal value As String)
                strAutoSaveClear = value
            End Set
        End Property

        Public Property AutoSaveHour1() As String
            Get
                Return strAutoSaveHour1
            End Get
            Set(ByVal value As String)
                strAutoSaveHour1 = value
            End Set
        End Property

        Public Property AutoSaveMinute1() As String
            Get
                Return strAutoSaveMinute1
            End Get
            Set(ByVal value As String)
                strAutoSaveMinute1 = value
            End Set
        End Property

        Public Property AutoSaveHour2() As String
            Get
                Return strAutoSaveHour2
            End Get
            Set(ByVal value As String)
                strAutoSaveHour2 = value
            End Set
        End Property

        Public Property AutoSaveMinute2() As String
            Get
                Return strAutoSaveMinute2
            End Get
            Set(ByVal value As String)
                strAutoSaveMinute2 = value
            End Set
        End Property

        Public Property AutoSaveHour3() As String
            Get
                Return strAutoSaveHour3
            End Get
            Set(ByVal value As String)
                strAutoSaveHour3 = value
            End Set
        End Property

        Public Property AutoSaveMinute3() As String
            Get
                Return strAutoSaveMinute3
            End Get
            Set(ByVal value As String)
                strAutoSaveMinute3 = value
            End Set
        End Property

        Public Property StartWrenchMode() As String
            Get
                Return strStartWrenchMode
            End Get
            Set(ByVal value As String)
                strStartWrenchMode = value
            End Set
        End Property

        Public Property BackupTime() As String
            Get
                Return strBackupTime
            End Get
            Set(ByVal value As String)
                strBackupTime = value
            End Set
        End Property

        Public Property FreeWordUmu() As String
            Get
                Return strFreeWordUmu
            End Get
            Set(ByVal value As String)
                strFreeWordUmu = value
            End Set
        End Property

        Public Property FreeWord() As String
            Get
                Return strFreeWord
            End Get
            Set(ByVal value As String)
                ' Value and value name the same setter parameter, because Visual Basic identifiers
                ' ignore case.
                strFreeWord = Value
            End Set
        End Property
    End Structure
End Class
