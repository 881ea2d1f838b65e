''' <summary>
''' Holds program-wide constants and shared state used by the editor form: the program name, an ODBC
''' connect-string template with [DBN], [UID] and [PWD] placeholders, login values, a shared
''' connector, and the chosen table's name and comment.
''' </summary>
Module f_basCommon

    Friend Const fcst_strProgramName As String = "Comment Editor for Oracle"
    Friend Const fcst_strConnectString As String = "DRIVER={Microsoft ODBC for Oracle};SERVER=[DBN];UID=[UID];PWD=[PWD];"

    Friend f_strUID As String
    Friend f_strPWD As String
    Friend f_strDBN As String
    Friend f_strViewConnectString As String

    Friend f_objOdbcConnector As ZenvaVex.DataBase.OdbcController

    Friend f_strTableName As String
    Friend f_strTableComment As String

    Friend f_objRegistry As edtRegistryD = New edtRegistryD

End Module
