' Reads which E_Tiger processing case is configured for the installation and stores it as a plain
' integer for the rest of the program. Load_TypeCaseProcess takes Type_Process_E_Tiger from the
' first row of TAM_ConfigProgramTime. When that table is empty, it writes a row holding 1 and uses
' 1. Any error along the way also leaves 1. The enum lists the cases with explicit values so that
' the integer kept in the database can be compared with them.
Imports System.Data.SqlClient
Imports System.Data
Imports Microsoft.Win32

Public Class C_TypeCaseE_Tiger
    ''' <summary>
    ''' Each member carries its number explicitly, and the numbers are not contiguous: 2, 32, 49 and
    ''' 51 have no member, so a stored value such as 2 matches nothing here. Renumbering a member
    ''' would change the meaning of rows already saved in the database.
    ''' </summary>
    Enum E_TigerTypeCase
        ''' <summary>
        ''' Value 1 is the default Load_TypeCaseProcess falls back to when the table is empty or
        ''' anything fails.
        ''' </summary>
        Normal_1 = 1
        TallaTix_3 = 3
        TELVATO_4 = 4
        Zaltadex_5 = 5
        security_6 = 6
        MILERIA_7 = 7
        dorledex_8 = 8
        dorvanexผลิตภัณ์_9 = 9
        LorroVan_10 = 10
        velbenex_11 = 11
        welvetro_12 = 12
        cynenix_รับเบอร์_13 = 13
        BralaLin_14 = 14
        Soltezo_15 = 15
        welterex_16 = 16
        MineBex_17 = 17
        Eldevex_18 = 18
        norrolio_19 = 19
        mimero_20 = 20
        syvanix_21 = 21
        pritavel_22 = 22
        calrotix_แมนูแฟคเจอริ่ง_23 = 23
        SelreTro_24 = 24
        DrateFen_25 = 25
        prilatix_26 = 26
        บริษัท_dornevex_พรอพเพอร์ตี้_จำกัด_27 = 27
        norrolix_28 = 28
        calvirexจำกัด_29 = 29
        solrevex_30 = 30
        renrovel_31 = 31
        velrania_33 = 33
        welrorex_34 = 34
        alvalin_1996_35 = 35
        obtetra_36 = 36
        Jalvetor_37 = 37
        Calnotix_38 = 38
        บริษัทixrera_39 = 39
        renrorix_40 = 40
        garvevel_จำกัด_มหาชน_41 = 41
      บริษัทdorvanexจำกัด_42 = 42
      บริษัทquaroria_43 = 43
      ValroVan_44 = 44
      บริษัทlorlanix_จำกัด_45 = 45
      dorrato_ประเทศไทย_จำกัด_46 = 46
      บริษัท_minenia_จำกัด_สำนักงานใหญ่_47 = 47
      บริษัท_welrobex_48 = 48
      cydaren_50 = 50
      บริษัทwelredexจำกัด_52 = 52
      บริษัท_elraren_จำกัด_53 = 53
      บริษัทlandero_จำกัด_54 = 54
      บริษัทsymetiaจำกัด_55 = 55
      บริษัทbraratroจำกัด_มหาชน_56 = 56
      lorvetroจำกัด_57 = 57
      ห้างหุ้นส่วนจำกัด_selmelio_eSmartPay = 58
      บริษัท_galvolix_โกลด์_จำกัด_59 = 59
      สยาม_cynenix_จำกัด_60 = 60
      บริษัทselraniaจำกัด_61_eSmartPay = 61
      บริษัทmelterenประเทศไทยจำกัด_62 = 62
      บริษัท_dratenix_จำกัด_63 = 63
      vallario_จำกัด_สำนักงานใหญ่_64 = 64
      บริษัท_galvotro_65 = 65
      บริษัท_melviria_จำกัด_eSmartPay_66 = 66
      บริษัท_fentetraจำกัด_eSmartPay_67 = 67
      บริษัท_evrevex_จำกัด_68 = 68
      บริษัท_dorlelia_จำกัด_69 = 69
      บริษัท_drarovik_จำกัด_70 = 70
      บริษัท_brivavex_จำกัด_71 = 71
      บริษัท_welsato_จำกัด_72 = 72
      บริษัท_welviren_จำกัด_73 = 73
      บริษัท_talvevel_จำกัด_สำนักงานใหญ่_74 = 74
      บริษัท_peltalorจำกัด_75 = 75
      บริษัทtalbenia_76 = 76
      บริษัท_โรงงานผลิตเวชภัณฑ์belnevex_1971 = 77
      บริษัทcysalinจำกัด_78 = 78
      บริษัทixnotecจำกัด_79 = 79
      บริษัท_quanolio_จำกัด_80 = 80
      บริษัท_solberia_81 = 81
      บริษัท_dranolix_จำกัด_มหาชน_82 = 82
      บริษัท_obvoniaจำกัด_83 = 83
      บริษัท_jallator_จำกัด_84 = 84
      บริษัท_torterix_พร็อพเพอร์ตี้_จำกัด_85 = 85
      บริษัท_lorvivel_จำกัด_86 = 86
      welroro_จำกัด_87 = 87
      บริษัท_zensalor_จำกัด_88 = 88
      galtenex_จำกัด_89 = 89
      บริษัท_elvivo_แคปปิตอล_กรุ๊ป_โฮลดิ้งส์_จำกัด_90 = 90
      บริษัท_zenlevik_จำกัด_91 = 91
      บริษัท_welbevik_จำกัด_92 = 92
      บริษัท_syvevan_เคมีคอล_จํากัด_93 = 93
      บริษัท_torvero_จำกัด_94 = 94
      บริษัท_daldelor_จำกัด_95 = 95
      บริษัท_lanrarex_พร็อพเพอร์ตี้_จำกัด_96 = 96
      บริษัท_beldetro_มาร์เก็ตติ้ง_97 = 97
      บริษัท_mirelio_จำกัด_98 = 98
      บริษัท_pelneria_โฮลดิ้ง_จำกัด_99 = 99
      บริษัท_talrivo_ประเทศไทย_จำกัด_100 = 100
      บริษัท_dorberix_จำกัด_101 = 101
      บริษัท_syvira_จำกัด_102 = 102
      บริษัท_zalvador_ซิสเต็มส์_จำกัด_103 = 103
      บริษัท_renvivio_กรุ๊ป_โฮลดิ้งส์_จำกัด_104 = 104
      บริษัท_galtemex_คอนสตรัคชั่น_จำกัด_105 = 105
      บริษัท_gartedor_จำกัด_มหาชน_106 = 106
      บริษัท_rallelioสกายไลน์แลบบอราทอรี่แอนด์เฮลท์แคร์จำกัด_107 = 107
      lanmevio_108 = 108
      บริษัท_prilefen_จำกัด_109 = 109
      บริษัท_dorraren_จำกัด_สำนักงานใหญ่_110 = 110
      บริษัท_daldevia_จำกัด_มหาชน_111 = 111
      welvezo_จำกัด_112 = 112
      บริษัท_welvero_จำกัด_113 = 113
      บริษัท_bravezo_โซลูชั่น_จำกัด_114 = 114
      daldevik_จำกัด_สำนักงานใหญ่_115 = 115
      บริษัท_jalverex_จำกัด_มหาชน_116 = 116
      บริษัท_กลุ่มสมอทอง_จำกัด_มหาชน_117 = 117
      บริษัท_welnoza_จำกัด_118 = 118
      บริษัท_solvavel_จำกัด_สำนักงานใหญ่_119 = 119
      บริษัทwelronixแอนด์เซอร์วิส_120 = 120
      บริษัท_solsatroจำกัด_สำนักงานใหญ่_121 = 121
      บริษัทzaltadexจำกัด_122 = 122
      บริษัทเฟรชมีจำกัด_123 = 123
      บริษัทrennerelจำกัด_124 = 124
      บริษัทtelsatecจำกัด_125 = 125
      talnovia_จำกัด_126 = 126
      fenriria_127 = 127
      talvetia_128 = 128
      valdenix_129 = 129
      dordarex_130 = 130
      fenlaren_131 = 131
      caldara_โซลูชั่น_132 = 132
      cyneno_133 = 133
    End Enum
    ''' <summary>
    ''' This is kept as Integer, not as E_TigerTypeCase, so it holds whatever number the database
    ''' column contains, including numbers with no member. It stays 0 until Load_TypeCaseProcess
    ''' runs.
    ''' </summary>
    Public E_TigerTypeCase_ForDatabase As Integer
    Public Sub Load_TypeCaseProcess()
        Dim da_Table As Mydata
        Dim ds_Table As New DataSet
        da_Table = New Mydata(ModulClass.adoConn, "", "")
        Try
            ' The query has no ORDER BY and no filter, and only the first row returned is used, so
            ' with several rows the one chosen depends on the order the server returns them in.
            sqlStr = "SELECT  TAM_ConfigProgramTime.*  FROM TAM_ConfigProgramTime "
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigProgramTime", False)
            If ds_Table.Tables("TAM_ConfigProgramTime").Rows.Count > 0 Then
                ' The Object from Item is converted to Integer implicitly; a DBNull in the column
                ' throws here, and the Catch turns it into 1.
                E_TigerTypeCase_ForDatabase = ds_Table.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process_E_Tiger")
            Else
                ' For an empty table, this seeds one row so later loads find a value, and sets the
                ' field to that same value.
                cExecute = New connExecute("")
                ModulClass.cmdsqlStr = " INSERT INTO TAM_ConfigProgramTime(Type_Process_E_Tiger) VALUES(1)"
                cExecute.sqlStr = ModulClass.cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
                E_TigerTypeCase_ForDatabase = 1
            End If
        Catch ex As Exception
            ' Any failure, whether from the query, the conversion or the insert, leaves the first
            ' case (1) in effect instead of raising the error to the caller.
            E_TigerTypeCase_ForDatabase = 1
        End Try

    End Sub
End Class
