' Replaces the maker's Vtsoft library (class VtS and its non-visual classes): stand-in written from the callers.
Imports System.Data.SqlClient

Namespace Vtsoft
    Public Class VtS
        Public Enum TypeControl
            TextBox = 0
            Number = 1
        End Enum
        Public Enum ScreenPreview
            None = 0
            No
            Normal
            Center
            CenterScreen
            Screen
            ActiveWindow
            Xem
        End Enum
        Public Enum SourceType
            Source_SQL = 0
        End Enum
        Public Enum MsgAlert
            Alert = 0
        End Enum

        Friend Shared sConnection As String
        Public Property ConnectionString As String
        Public Property iUser As Integer
        Public Property sUser As String
        Public Property old_value As Object

        Public Function AddItemToGrid(ByVal ParamArray values() As Object) As String()
            Return Nothing
        End Function
        Public Function AddStr(ByVal sList As String, ByVal value As Object) As String
            Return ""
        End Function
        Public Function SubStr(ByVal sList As String, ByVal value As Object) As String
            Return ""
        End Function
        Public Function AddValToStr(ByVal s As String, ByVal n As Integer) As String
            Return ""
        End Function
        Public Sub BackupDatabase(ByVal conn As String, ByVal dbName As String, ByVal dir As String, Optional ByVal fileName As String = "", Optional ByVal showMsg As Boolean = True)
        End Sub
        Public Function BangChu(ByVal value As Object, ByVal unit As String) As String
            Return ""
        End Function
        Public Function BToI(ByVal value As Object) As Integer
            Return 0
        End Function
        Public Sub CopyOnCell(ByVal view As Object)
        End Sub
        Public Function CoQuyen(Optional ByVal showMsg As Boolean = False, Optional ByVal key As String = "") As Boolean
            Return False
        End Function
        Public Function CountRecord(ByVal conn As String, ByVal table As String, ByVal where As String) As Integer
            Return 0
        End Function
        Public Function CountRecordFromSQL(ByVal conn As String, ByVal sql As String, ByVal where As String) As Integer
            Return 0
        End Function
        Public Sub DownLoadFileFromFTP(ByVal url As String, ByVal localDir As String, ByVal fileName As String, ByVal user As String, ByVal pass As String, ByVal remoteDir As String)
        End Sub
        Public Sub DropTable(ByVal conn As String, ByVal table As String)
        End Sub
        Public Sub DropView(ByVal conn As String, ByVal view As String)
        End Sub
        Public Function ESP_Input(ByVal prompt As String, ByVal title As String, ByVal defaultValue As Object, ByVal passwordChar As String, Optional ByVal kind As TypeControl = TypeControl.TextBox, Optional ByVal x As Integer = 0) As String
            Return ""
        End Function
        Public Function ExcuteSQL(ByVal cmd As SqlCommand, ByVal sql As String) As Boolean
            Return True
        End Function
        Public Function ExcuteSQL(ByVal conn As String, ByVal sql As String, Optional ByVal showError As Boolean = True, Optional ByVal flag2 As Boolean = False) As Boolean
            Return True
        End Function
        Public Function ExistField(ByVal conn As String, ByVal table As String, ByVal field As String) As Boolean
            Return False
        End Function
        Public Sub Export_Excel_xTraGrid(ByVal grid As Object, ByVal fileName As String)
        End Sub
        Public Sub ExportExcel(ByVal grd As DataGridView, Optional ByVal fileName As String = "")
        End Sub
        Public Function FormatDate(ByVal value As Object) As String
            Return ""
        End Function
        Public Function FormatNumber1(ByVal value As Object, Optional ByVal decimals As Integer = -1) As String
            Return ""
        End Function
        Public Function Get_Reg_System(ByVal conn As String, ByVal key As String, ByVal defaultValue As Object) As Object
            Return Nothing
        End Function
        Public Function Get_SQL(ByVal conn As String, ByVal key As String, ByVal flag As Boolean) As String
            Return ""
        End Function
        Public Function GetDate(ByVal conn As String) As Date
            Return Nothing
        End Function
        Public Function GetFields(ByVal conn As String, ByVal table As String, Optional ByVal where As String = "") As SqlDataReader
            Return Nothing
        End Function
        Public Function GetFieldsFromSQL(ByVal conn As String, ByVal sql As String, Optional ByVal where As String = "", Optional ByVal flag As Boolean = True) As SqlDataReader
            Return Nothing
        End Function
        Public Function GetMax(ByVal conn As String, ByVal tableOrSql As String, ByVal field As String, ByVal where As String) As Object
            Return Nothing
        End Function
        Public Function GetMin(ByVal conn As String, ByVal tableOrSql As String, ByVal field As String, ByVal where As String) As Object
            Return Nothing
        End Function
        Public Function GetRecordsetFromSQL(ByVal oleConn As String, ByVal sql As String, ByVal where As String, ByVal mode As Integer) As Object
            Return Nothing
        End Function
        Public Function GetSumFromSQL(ByVal conn As String, ByVal sql As String, ByVal field As String, Optional ByVal where As String = "") As Object
            Return Nothing
        End Function
        Public Function GetTable(ByVal conn As String, ByVal sql As String, ByVal where As String) As DataTable
            Return Nothing
        End Function
        Public Function GetValue(ByVal conn As String, ByVal table As String, ByVal field As String, ByVal where As String, Optional ByVal flag As Boolean = True) As Object
            Return Nothing
        End Function
        Public Function GetValueFromSQL(ByVal conn As String, ByVal sql As String, ByVal field As String, ByVal where As String, ByVal flag As Boolean) As Object
            Return Nothing
        End Function
        Public Function GetValueType2(ByVal conn As String, ByVal table As String, ByVal field As String, ByVal value As Object) As Object
            Return Nothing
        End Function
        Public Function InsSQL(ByVal value As Object, Optional ByVal unicode As Boolean = False) As String
            Return ""
        End Function
        Public Sub KiemTraThongTinDangKy()
        End Sub
        Public Sub Load_Data_Grid(ByVal grid As Object, ByVal sql As String, ByVal layoutKey As String, ByVal conn As String)
        End Sub
        Public Sub Load_Data_Table(ByVal grid As Object, ByVal table As DataTable, ByVal layoutKey As String)
        End Sub
        Public Sub LoadDataForForm(ByVal conn As String, ByVal table As String, ByVal container As Control, ByVal where As String)
        End Sub
        Public Function Msg(ByVal prompt As String, Optional ByVal style As MsgBoxStyle = MsgBoxStyle.OkOnly) As MsgBoxResult
            Return MsgBoxResult.Ok
        End Function
        Public Sub Msg1(ByVal prompt As String)
        End Sub
        Public Function NextTable(ByVal conn As String, ByVal sql As String, ByVal user As Integer) As String
            Return ""
        End Function
        Public Function NullToNumber(ByVal value As Object) As Double
            Return 0
        End Function
        Public Function NullToString(ByVal value As Object) As String
            Return ""
        End Function
        Public Function PasswordCode(ByVal s As String) As String
            Return ""
        End Function
        Public Function PasswordDeCode(ByVal s As String) As String
            Return ""
        End Function
        Public Function ReCheckPassword(ByVal conn As String, ByVal s As String) As Boolean
            Return True
        End Function
        Public Sub RefreshControl(ByVal container As Control, ByVal s1 As String, ByVal s2 As String, ByVal flag As Boolean)
        End Sub
        Public Sub RegisterFile()
        End Sub
        Public Function RightStr(ByVal s As String, ByVal separator As String, ByVal n As Integer) As String
            Return ""
        End Function
        Public Function Rong(ByVal value As Object) As Boolean
            Return True
        End Function
        Public Sub Save_Diary(ByVal workstation As String, ByVal version As Object)
        End Sub
        Public Sub Save_Reg_System(ByVal conn As String, ByVal key As String, ByVal value As Object, ByVal note As String)
        End Sub
        Public Sub Save_TranLog(ByVal table As String, ByVal kind As String, ByVal title As String, Optional ByVal content As String = "")
        End Sub
        Public Function SaveData(ByVal conn As String, ByVal table As String, ByVal container As Control, ByVal where As String, ByVal user As Integer) As String
            Return ""
        End Function
        Public Sub SaveInsDataForm(ByVal conn As String, ByVal table As String, ByVal container As Control, Optional ByVal s As String = "", Optional ByVal flag As Boolean = False)
        End Sub
        Public Sub SaveUpdDataForm(ByVal conn As String, ByVal table As String, ByVal container As Control, ByVal where As String, Optional ByVal s As String = "", Optional ByVal flag As Boolean = False)
        End Sub
        Public Sub SetColumn_Caption(ByVal col As DataGridViewColumn, ByVal caption As String, ByVal sql As String, ByVal field As String, Optional ByVal decimals As Single = -1)
        End Sub
        Public Sub SetConnection(ByVal conn As String)
        End Sub
        Public Sub SetFormPro(ByVal container As Control, ByVal conn As String, Optional ByVal preview As ScreenPreview = ScreenPreview.None, Optional ByVal user As Integer = 0)
        End Sub
        Public Sub SetLocationInfo()
        End Sub
        Public Sub ShowForm(ByVal content As Control, ByVal caption As String, ByVal modal As Boolean, ByVal top As Integer, ByVal left As Integer, ByVal height As Integer, ByVal width As Integer)
        End Sub
        Public Function SQLDate(ByVal value As Object) As String
            Return ""
        End Function
        Public Function SqlLike(ByVal value As Object) As String
            Return ""
        End Function
        Public Function SQLNumber(ByVal value As Object, Optional ByVal p1 As Integer = -1, Optional ByVal p2 As Integer = 5) As String
            Return ""
        End Function
        Public Function Squarebracket(ByVal value As Object) As String
            Return ""
        End Function
        Public Function SumRecord(ByVal conn As String, ByVal table As String, ByVal field As String, ByVal where As String) As Object
            Return Nothing
        End Function
        Public Function TestConnection(ByVal conn As String) As Boolean
            Return True
        End Function
        Public Function ThangQuiDoi(ByVal thang As Integer, ByVal nam As Integer) As Integer
            Return 0
        End Function
        Public Sub ThongTinNguoiDung(ByVal user As Integer, ByVal name As String)
        End Sub
        Public Sub TranslateMenu(ByVal menu As MenuStrip)
        End Sub
        Public Sub ViewReport(ByVal conn As String, ByVal sql As String, ByVal reportName As String, ByVal paramNames As String, ByVal paramValues As String, ByVal flag As Boolean, ByVal mode As Integer)
        End Sub
        Public Function ViewSourceSQL(ByVal sql As String, ByVal title As String, ByVal flag As Boolean, ByVal s As String, ByVal kind As SourceType, ByVal okText As String) As Object
            Return Nothing
        End Function
        Public Function XemDanhMuc(ByVal conn As String, ByVal biDanh As String, ByVal where As String, ByVal fieldReturn As String, ByVal user As Integer) As String
            Return ""
        End Function
    End Class

    <Serializable()> Public Class Connect
        Public ServerName As String
        Public Database As String
        Public UserName As String
        Public Password As String
        Public AppUser As String
    End Class
    Public Class Registry
    End Class
    Public Class cmdLick
    End Class
    Public Class clsChuyenMa
        Public Function ChuyenMa(ByVal s As String, ByVal fromCode As Integer, ByVal toCode As Integer) As String
            Return s
        End Function
    End Class
    Public Class clsReport
        Public TuNgay As Date
        Public DenNgay As Date
        Public sCond As String
    End Class
    Public Class clsSystem
        Public RemoteURL As String
        Public sFTPUser As String
        Public sFTPPass As String
        Public Sub Get_FTP_Salesoft()
        End Sub
    End Class

End Namespace
Namespace Vtsoft.ValueConvert
    Friend Module Zz_ValueConvert
    End Module
End Namespace
Namespace Vtsoft.VtUtility
    Friend Module Zz_VtUtility
    End Module
End Namespace
Namespace Vtsoft.VtIO
    Friend Module Zz_VtIO
    End Module
End Namespace
Namespace Vtsoft.VtDataMethod
    Friend Module Zz_VtDataMethod
    End Module
End Namespace
Namespace Vtsoft.VtData
    Friend Module Zz_VtData
    End Module
End Namespace
Namespace Vtsoft.VtControl
    Friend Module Zz_VtControl
    End Module
End Namespace
Namespace Vtsoft.VtCalculate
    Friend Module Zz_VtCalculate
    End Module
End Namespace

