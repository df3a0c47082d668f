' Shows and edits one row of eight rounding rules stored in TAM_BeltanixCUTOT, where each rule has
' a start (S), end (E) and result (T) column. On load, the form sets its caption and labels from
' M_Declared.LoginTime.TypeProcess and fills ds_Navigation through LoadNavigation. If that table
' is empty, it inserts a row of "0" values with Add_CutTimeData and reloads, so a first row always
' exists to read. It then copies that row into 24 text boxes, and Button2 writes them back through
' Update_CutTimeData.
Imports System.IO.StringReader
Imports System.Data.SqlClient
''' <summary>
''' Dialog that edits the eight from/to/result rounding rules kept in TAM_BeltanixCUTOT.
''' </summary>
Public Class frmBeltanixCutoT
    ''' <summary>
    ''' Holds the "Navigation" table that LoadNavigation fills; Load reads only its first row.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    ''' <summary>
    ''' The adapter built on ModulClass.adoConn; only LoadNavigation uses it, to fill ds_Navigation.
    ''' </summary>
    Dim da_Navigation As New Mydata(ModulClass.adoConn, "", "")

    Public Sub AddTable()


    End Sub


    ''' <summary>
    ''' Closes without saving, so any edits in the text boxes are lost unless Button2 was clicked
    ''' first.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Close()

    End Sub

    Private Sub frmBeltanixCutoT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Process types P15_CYTATRA, 27 and 121 get the working-time caption and new texts for
        ' Label7 and Label8; every other type gets the other caption and keeps the designer's
        ' label texts.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P15_CYTATRA Or M_Declared.LoginTime.TypeProcess = 27 Or M_Declared.LoginTime.TypeProcess = 121 Then
            Me.Text = "ปัดเศษเวลาการทำงาน "
            Label7.Text = "ปัดเวลาวันปกติ"
            Label8.Text = "ปัดเวลาวันหยุด"
        Else
            Me.Text = "ปัดเศษเวลาโอที / เวร ไม่รวมหลังเลิกงาน"

        End If

        ' This check runs after the one above, so types 27 and 121 end with this caption while
        ' P15_CYTATRA keeps the earlier one.
        If M_Declared.LoginTime.TypeProcess = 27 Or M_Declared.LoginTime.TypeProcess = 121 Then
            Me.Text = "ปัดเศษเวลาเข้า การทำงาน"
        End If


        AddTable()
        LoadNavigation()

        ' An empty table would make the Rows(0) read below fail, so a default row is inserted and
        ' the dataset is loaded again.
        If ds_Navigation.Tables("Navigation").Rows.Count <= 0 Then
            Add_CutTimeData()
            LoadNavigation()
        End If

        Dim ho As DataRow
        ' Only the first row is used. Rule n maps its columns Sn, En and Tn to txt_CutOTn_D1, D2
        ' and D3; for example, E3 goes to txt_CutOT3_D2.
        ho = ds_Navigation.Tables("Navigation").Rows(0)
        txt_CutOT1_D1.Text = ho("S1")
        txt_CutOT1_D2.Text = ho("E1")
        txt_CutOT1_D3.Text = ho("T1")

        txt_CutOT2_D1.Text = ho("S2")
        txt_CutOT2_D2.Text = ho("E2")
        txt_CutOT2_D3.Text = ho("T2")

        txt_CutOT3_D1.Text = ho("S3")
        txt_CutOT3_D2.Text = ho("E3")
        txt_CutOT3_D3.Text = ho("T3")

        txt_CutOT4_D1.Text = ho("S4")
        txt_CutOT4_D2.Text = ho("E4")
        txt_CutOT4_D3.Text = ho("T4")

        txt_CutOT5_D1.Text = ho("S5")
        txt_CutOT5_D2.Text = ho("E5")
        txt_CutOT5_D3.Text = ho("T5")

        txt_CutOT6_D1.Text = ho("S6")
        txt_CutOT6_D2.Text = ho("E6")
        txt_CutOT6_D3.Text = ho("T6")

        txt_CutOT7_D1.Text = ho("S7")
        txt_CutOT7_D2.Text = ho("E7")
        txt_CutOT7_D3.Text = ho("T7")

        txt_CutOT8_D1.Text = ho("S8")
        txt_CutOT8_D2.Text = ho("E8")
        txt_CutOT8_D3.Text = ho("T8")

        ' These checks run last, so for types 34, 46 and 51 they replace any label texts set
        ' earlier. Type 51 also replaces the caption.
        If M_Declared.LoginTime.TypeProcess = 34 Or M_Declared.LoginTime.TypeProcess = 46 Then
            Label7.Text = "ปัดเวลาเข้า"
            Label8.Text = "ปัดเวลาออก"
        End If
        If M_Declared.LoginTime.TypeProcess = 51 Then
            Label7.Text = "ปัดเวลาเข้า"
            Label8.Text = "ปัดเวลาออก"
            Me.Text = "ปัดเวลา เข้า ออก  สำหรับวันหยุด"
        End If
    End Sub
    ''' <summary>
    ''' Clearing first keeps a second call, such as the reload after seeding, from adding duplicate
    ''' rows to the "Navigation" table.
    ''' </summary>
    Public Sub LoadNavigation()
        ds_Navigation.Clear()
        Reset()
        sqlStr = "SELECT * FROM  TAM_BeltanixCUTOT "
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
    End Sub
    ''' <summary>
    ''' Writes one row in which all 24 columns hold the text "0". The values bind to the ? markers
    ''' by position, so the calls must stay in the same S1,E1,T1 to S8,E8,T8 order as the column
    ''' list.
    ''' </summary>
    Public Sub Add_CutTimeData()
        cExecute = New connExecute("")
        cmdsqlStr = " INSERT INTO TAM_BeltanixCUTOT(S1,E1,T1,S2,E2,T2,S3,E3,T3,S4,E4,T4,S5,E5,T5,S6,E6,T6,S7,E7,T7,S8,E8,T8) VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "NV", "0")
        cExecute.sqlParameter_Value("@p2", "NV", "0")
        cExecute.sqlParameter_Value("@p3", "NV", "0")
        cExecute.sqlParameter_Value("@p4", "NV", "0")
        cExecute.sqlParameter_Value("@p5", "NV", "0")
        cExecute.sqlParameter_Value("@p6", "NV", "0")
        cExecute.sqlParameter_Value("@p7", "NV", "0")
        cExecute.sqlParameter_Value("@p8", "NV", "0")
        cExecute.sqlParameter_Value("@p9", "NV", "0")
        cExecute.sqlParameter_Value("@p10", "NV", "0")
        cExecute.sqlParameter_Value("@p11", "NV", "0")
        cExecute.sqlParameter_Value("@p12", "NV", "0")
        cExecute.sqlParameter_Value("@p13", "NV", "0")
        cExecute.sqlParameter_Value("@p14", "NV", "0")
        cExecute.sqlParameter_Value("@p15", "NV", "0")
        cExecute.sqlParameter_Value("@p16", "NV", "0")
        cExecute.sqlParameter_Value("@p17", "NV", "0")
        cExecute.sqlParameter_Value("@p18", "NV", "0")
        cExecute.sqlParameter_Value("@p19", "NV", "0")
        cExecute.sqlParameter_Value("@p20", "NV", "0")
        cExecute.sqlParameter_Value("@p21", "NV", "0")
        cExecute.sqlParameter_Value("@p22", "NV", "0")
        cExecute.sqlParameter_Value("@p23", "NV", "0")
        cExecute.sqlParameter_Value("@p24", "NV", "0")
        cExecute.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' The UPDATE has no WHERE clause, so it writes the same values into every row of the table.
    ''' The load step keeps the table to the single row it seeds.
    ''' </summary>
    Public Sub Update_CutTimeData()

        cExecute = New connExecute("")
        cmdsqlStr = " Update  TAM_BeltanixCUTOT set S1=?,E1=?,T1=?,S2=?,E2=?,T2=?,S3=?,E3=?,T3=?,S4=?,E4=?,T4=?,S5=?,E5=?,T5=?,S6=?,E6=?,T6=?,S7=?,E7=?,T7=?,S8=?,E8=?,T8=?"

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        ' Each box's text is trimmed and passed as an "NV" value. The order of these calls must
        ' match the SET list, rule by rule: D1, then D2, then D3.
        cExecute.sqlParameter_Value("@p1", "NV", txt_CutOT1_D1.Text.Trim)
        cExecute.sqlParameter_Value("@p2", "NV", txt_CutOT1_D2.Text.Trim)
        cExecute.sqlParameter_Value("@p3", "NV", txt_CutOT1_D3.Text.Trim)
        cExecute.sqlParameter_Value("@p4", "NV", txt_CutOT2_D1.Text.Trim)
        cExecute.sqlParameter_Value("@p5", "NV", txt_CutOT2_D2.Text.Trim)
        cExecute.sqlParameter_Value("@p6", "NV", txt_CutOT2_D3.Text.Trim)
        cExecute.sqlParameter_Value("@p7", "NV", txt_CutOT3_D1.Text.Trim)
        cExecute.sqlParameter_Value("@p8", "NV", txt_CutOT3_D2.Text.Trim)
        cExecute.sqlParameter_Value("@p9", "NV", txt_CutOT3_D3.Text.Trim)
        cExecute.sqlParameter_Value("@p10", "NV", txt_CutOT4_D1.Text.Trim)
        cExecute.sqlParameter_Value("@p11", "NV", txt_CutOT4_D2.Text.Trim)
        cExecute.sqlParameter_Value("@p12", "NV", txt_CutOT4_D3.Text.Trim)
        cExecute.sqlParameter_Value("@p13", "NV", txt_CutOT5_D1.Text.Trim)
        cExecute.sqlParameter_Value("@p14", "NV", txt_CutOT5_D2.Text.Trim)
        cExecute.sqlParameter_Value("@p15", "NV", txt_CutOT5_D3.Text.Trim)
        cExecute.sqlParameter_Value("@p16", "NV", txt_CutOT6_D1.Text.Trim)
        cExecute.sqlParameter_Value("@p17", "NV", txt_CutOT6_D2.Text.Trim)
        cExecute.sqlParameter_Value("@p18", "NV", txt_CutOT6_D3.Text.Trim)
        cExecute.sqlParameter_Value("@p19", "NV", txt_CutOT7_D1.Text.Trim)
        cExecute.sqlParameter_Value("@p20", "NV", txt_CutOT7_D2.Text.Trim)
        cExecute.sqlParameter_Value("@p21", "NV", txt_CutOT7_D3.Text.Trim)
        cExecute.sqlParameter_Value("@p22", "NV", txt_CutOT8_D1.Text.Trim)
        cExecute.sqlParameter_Value("@p23", "NV", txt_CutOT8_D2.Text.Trim)
        cExecute.sqlParameter_Value("@p24", "NV", txt_CutOT8_D3.Text.Trim)

        cExecute.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Saves all 24 boxes, then shows the confirmation once ExecuteNonQuery has returned.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Update_CutTimeData()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

   
    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub
End Class
