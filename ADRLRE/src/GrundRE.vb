''' <summary>
''' ADRLRE's names for what it shares with NORMETO (normeto.exe, referenced). The values are NORMETO's own, so
''' ADRLRE reads NORMETO's backups and registry entries. Everything else comes from NORMETO's module Grund.
''' </summary>
Module GrundRE

    Public Const DefaultAESPass As String = Form1.DefaultAESPass
    Public Const Normeto6400Pass As String = Form1.Normeto6400Header
    Public Const CryptBackup As String = Form1.HeaderBackup
    Public ReadOnly DataCryptReg As String = Global.NORMETO.My.Resources.zDataReg
    Public ReadOnly INET_URL_ROOT As String = Url_Normeto

    Public Function Text_AES_Decodieren(ByVal TextInput As String, ByVal dText As String) As String
        Return Form1.TextShow(TextInput, dText)
    End Function

    ''' <summary>
    ''' As NORMETO's MSG_SHOW, but it shows ADRLRE's own Form92, which reads and answers the same MSG.
    ''' </summary>
    Public Function MSG_SHOW(ByVal mParent As Form, ByVal mButton As Integer, ByVal mIcoArt As Integer, ByVal mFocus As Integer, ByVal mInfo As String, Optional ByVal mTitle As String = "") As Integer
        MSG.Info = mInfo
        MSG.Button = mButton
        MSG.IcoArt = mIcoArt
        MSG.Focus = mFocus
        MSG.Parent = mParent
        MSG.Answer = ABBRUCH
        MSG.Title = mTitle
        Form92.ShowDialog()
        Form92 = Nothing
        Return MSG.Answer
    End Function

End Module
