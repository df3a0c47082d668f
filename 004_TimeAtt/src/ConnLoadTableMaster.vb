' Builds lookup tables for the drop-down lists and report filters of a time-attendance program
' inside the caller's DataSet, and returns that same DataSet. Most methods add a new DataTable,
' usually an ID column and a label column, and fill it from arrays written in the code; many use
' Thai labels when LoginTime.Lang is "T" and English ones otherwise. The other methods put SQL
' text into the shared sqlStr and let da_Table.GetDataset fill a table of the given name.
' LoginTime settings, chiefly TypeProcess, change some queries, labels and filter rows. Most
' table-adding builders work once per DataSet, because a duplicate table name is rejected, while
' loaders clear old rows first and can be rerun.
Imports System.Data.SqlClient
''' <summary>
''' Declares no fields. Each method writes into the DataSet it is given and returns that same
''' object, so one DataSet can collect tables from several calls.
''' </summary>
Public Class ConnLoadTableMaster
    ''' <summary>
    ''' Supplies the labels behind TypeProcess, where an entry's zero-based position plus one
    ''' becomes its ID. For example, "Customer 001" sits at index 1 and gets ID 2. The "-" after
    ''' "Customer 117" takes ID 119, so "Customer 118" gets ID 120. Inserting or deleting an entry
    ''' renumbers every entry after it. The 381 entries give IDs 1 to 381.
    ''' </summary>
    Public Function CustomerCase() As String()
        Dim txt_Lists As New List(Of String)
        txt_Lists.Add("ประมวลผลปกติ/Normal")
        txt_Lists.Add("Customer 001")
        txt_Lists.Add("INTERFACE Customer 002")
        txt_Lists.Add("Customer 003")
        txt_Lists.Add("Customer 004")
        txt_Lists.Add("Customer 005")
        txt_Lists.Add("Customer 006")
        txt_Lists.Add("Customer 007")
        txt_Lists.Add("Customer 008")
        txt_Lists.Add("Customer 009")
        txt_Lists.Add("Customer 010")
        txt_Lists.Add("Customer 011")
        txt_Lists.Add("Customer 012")
        txt_Lists.Add("Customer 013")
        txt_Lists.Add("Customer 014")
        txt_Lists.Add("Customer 015")
        txt_Lists.Add("Customer 016")
        txt_Lists.Add("Customer 017")
        txt_Lists.Add("Customer 018")
        txt_Lists.Add("Customer 019")
        txt_Lists.Add("Customer 020")
        txt_Lists.Add("Customer 021")
        txt_Lists.Add("Customer 022")
        txt_Lists.Add("Customer 023")
        txt_Lists.Add("Customer 024")
        txt_Lists.Add("Customer 025")
        txt_Lists.Add("Customer 026")
        txt_Lists.Add("Customer 027")
        txt_Lists.Add("Customer 028")
        txt_Lists.Add("Customer 029")
        txt_Lists.Add("Customer 030")
        txt_Lists.Add("Customer 031")
        txt_Lists.Add("Customer 032")
        txt_Lists.Add("Customer 033")
        txt_Lists.Add("Customer 034")
        txt_Lists.Add("Customer 035")
        txt_Lists.Add("Customer 036")
        txt_Lists.Add("Customer 037")
        txt_Lists.Add("Customer 038")
        txt_Lists.Add("Customer 039")
        txt_Lists.Add("Customer 040")
        txt_Lists.Add("Customer 041")
        txt_Lists.Add("Customer 042")
        txt_Lists.Add("Customer 043")
        txt_Lists.Add("Customer 044")
        txt_Lists.Add("Customer 045")
        txt_Lists.Add("Customer 046")
        txt_Lists.Add("Customer 047")
        txt_Lists.Add("Customer 048")
        txt_Lists.Add("Customer 049")
        txt_Lists.Add("Customer 050")
        txt_Lists.Add("Customer 051")
        txt_Lists.Add("Customer 052")
        txt_Lists.Add("Customer 053")
        txt_Lists.Add("Customer 054")
        txt_Lists.Add("Customer 055")
        txt_Lists.Add("Customer 056")
        txt_Lists.Add("Customer 057")
        txt_Lists.Add("Customer 058")
        txt_Lists.Add("Customer 059")
        txt_Lists.Add("Customer 060")
        txt_Lists.Add("Customer 061")
        txt_Lists.Add("Customer 062")
        txt_Lists.Add("Customer 063")
        txt_Lists.Add("Customer 064")
        txt_Lists.Add("Customer 065")
        txt_Lists.Add("Customer 066")
        txt_Lists.Add("Customer 067")
        txt_Lists.Add("Customer 068")
        txt_Lists.Add("Customer 069")
        txt_Lists.Add("Customer 070")
        txt_Lists.Add("Customer 071")
        txt_Lists.Add("Customer 072")
        txt_Lists.Add("Customer 073")
        txt_Lists.Add("Customer 074")
        txt_Lists.Add("Customer 075")
        txt_Lists.Add("Customer 076")
        txt_Lists.Add("Customer 077")
        txt_Lists.Add("Customer 078")
        txt_Lists.Add("Customer 079")
        txt_Lists.Add("Customer 080")
        txt_Lists.Add("Customer 081")
        txt_Lists.Add("Customer 082")
        txt_Lists.Add("Customer 083")
        txt_Lists.Add("Customer 084")
        txt_Lists.Add("Customer 085")
        txt_Lists.Add("Customer 086")
        txt_Lists.Add("Customer 087")
        txt_Lists.Add("Customer 088")
        txt_Lists.Add("Customer 089")
        txt_Lists.Add("Customer 090")
        txt_Lists.Add("Customer 091")
        txt_Lists.Add("Customer 092")
        txt_Lists.Add("Customer 093")
        txt_Lists.Add("Customer 094")
        txt_Lists.Add("Customer 095")
        txt_Lists.Add("Customer 096")
        txt_Lists.Add("Customer 097")
        txt_Lists.Add("Customer 098")
        txt_Lists.Add("Customer 099")
        txt_Lists.Add("Customer 100")
        txt_Lists.Add("Customer 101")
        txt_Lists.Add("Customer 102")
        txt_Lists.Add("Customer 103")
        txt_Lists.Add("Customer 104")
        txt_Lists.Add("Customer 105")
        txt_Lists.Add("Customer 106")
        txt_Lists.Add("Customer 107")
        txt_Lists.Add("Customer 108")
        txt_Lists.Add("Customer 109")
        txt_Lists.Add("Customer 110")
        txt_Lists.Add("Customer 111")
        txt_Lists.Add("Customer 112")
        txt_Lists.Add("Customer 113")
        txt_Lists.Add("Customer 114")
        txt_Lists.Add("Customer 115")
        txt_Lists.Add("Customer 116")
        txt_Lists.Add("Customer 117")
        ' Takes position 118 and so ID 119. Removing it would lower the ID of every later entry by
        ' one, which would shift which label a stored ID points at.
        txt_Lists.Add("-")
        txt_Lists.Add("Customer 118")
        txt_Lists.Add("Customer 119")
        txt_Lists.Add("Customer 120")
        txt_Lists.Add("Customer 121")
        txt_Lists.Add("Customer 122")
        txt_Lists.Add("Customer 123")
        txt_Lists.Add("Customer 124")
        txt_Lists.Add("Customer 125")
        txt_Lists.Add("Customer 126")
        txt_Lists.Add("Customer 127")
        txt_Lists.Add("Customer 128")
        txt_Lists.Add("Customer 129")
        txt_Lists.Add("Customer 130")
        txt_Lists.Add("Customer 131")
        txt_Lists.Add("Customer 132")
        txt_Lists.Add("Customer 133")
        txt_Lists.Add("Customer 134")
        txt_Lists.Add("Customer 135")
        txt_Lists.Add("Customer 136")
        txt_Lists.Add("Customer 137")
        txt_Lists.Add("Customer 138")
        txt_Lists.Add("Customer 139")
        txt_Lists.Add("Customer 140")
        txt_Lists.Add("Customer 141")
        txt_Lists.Add("Customer 142")
        txt_Lists.Add("Customer 143")
        txt_Lists.Add("Customer 144")
        txt_Lists.Add("Customer 145")
        txt_Lists.Add("Customer 146")
        txt_Lists.Add("Customer 147")
        txt_Lists.Add("Customer 148")
        txt_Lists.Add("Customer 149")
        txt_Lists.Add("Customer 150")
        txt_Lists.Add("Customer 151")
        txt_Lists.Add("Customer 152")
        txt_Lists.Add("Customer 153")
        txt_Lists.Add("Customer 154")
        txt_Lists.Add("Customer 155")
        txt_Lists.Add("Customer 156")
        txt_Lists.Add("Customer 157")
        txt_Lists.Add("Customer 158")
        txt_Lists.Add("Customer 159")
        txt_Lists.Add("Customer 160")
        txt_Lists.Add("Customer 161")
        txt_Lists.Add("Customer 162")
        txt_Lists.Add("Customer 163")
        txt_Lists.Add("Customer 164")
        txt_Lists.Add("Customer 165")
        txt_Lists.Add("Customer 166")
        txt_Lists.Add("Customer 167")
        txt_Lists.Add("Customer 168")
        txt_Lists.Add("Customer 169")
        txt_Lists.Add("Customer 170")
        txt_Lists.Add("Customer 171")
        txt_Lists.Add("Customer 172")
        txt_Lists.Add("Customer 173")
        txt_Lists.Add("Customer 174")
        txt_Lists.Add("Customer 175")
        txt_Lists.Add("Customer 176")
        txt_Lists.Add("Customer 177")
        txt_Lists.Add("Customer 178")
        txt_Lists.Add("Customer 179")
        txt_Lists.Add("Customer 180")
        txt_Lists.Add("Customer 181")
        txt_Lists.Add("Customer 182")
        txt_Lists.Add("Customer 183")
        txt_Lists.Add("Customer 184")
        txt_Lists.Add("Customer 185")
        txt_Lists.Add("Customer 186")
        txt_Lists.Add("Customer 187")
        txt_Lists.Add("Customer 188")
        txt_Lists.Add("Customer 189")
        txt_Lists.Add("Customer 190")
        txt_Lists.Add("Customer 191")
        txt_Lists.Add("Customer 192")
        txt_Lists.Add("Customer 193")
        txt_Lists.Add("Customer 194")
        txt_Lists.Add("Customer 195")
        txt_Lists.Add("Customer 196")
        txt_Lists.Add("Customer 197")
        txt_Lists.Add("Customer 198")
        txt_Lists.Add("Customer 199")
        txt_Lists.Add("Customer 200")
        txt_Lists.Add("Customer 201")
        txt_Lists.Add("Customer 202")
        txt_Lists.Add("Customer 203")
        txt_Lists.Add("Customer 204")
        txt_Lists.Add("Customer 205")
        txt_Lists.Add("Customer 206")
        txt_Lists.Add("Customer 207")
        txt_Lists.Add("Customer 208")
        txt_Lists.Add("Customer 209")
        txt_Lists.Add("Customer 210")
        txt_Lists.Add("Customer 211")
        txt_Lists.Add("Customer 212")
        txt_Lists.Add("Customer 213")
        txt_Lists.Add("Customer 214")
        txt_Lists.Add("Customer 215")
        txt_Lists.Add("Customer 216")
        txt_Lists.Add("Customer 217")
        txt_Lists.Add("Customer 218")
        txt_Lists.Add("Customer 219")
        txt_Lists.Add("Customer 220")
        txt_Lists.Add("Customer 221")
        txt_Lists.Add("Customer 222")
        txt_Lists.Add("Customer 223")
        txt_Lists.Add("Customer 224")
        txt_Lists.Add("Customer 225")
        txt_Lists.Add("Customer 226")
        txt_Lists.Add("Customer 227")
        txt_Lists.Add("Customer 228")
        txt_Lists.Add("Customer 229")
        txt_Lists.Add("Customer 230")
        txt_Lists.Add("Customer 231")
        txt_Lists.Add("Customer 232")
        txt_Lists.Add("Customer 233")
        txt_Lists.Add("Customer 234")
        txt_Lists.Add("Customer 235")
        txt_Lists.Add("Customer 236")
        txt_Lists.Add("Customer 237")
        txt_Lists.Add("Customer 238")
        ' Non-numbered labels such as this one take an ID like any other entry. Their presence is
        ' why a numbered name's ID does not follow from its number.
        txt_Lists.Add("Test_JobCost")
        txt_Lists.Add("Customer 239")
        txt_Lists.Add("Customer 240")
        txt_Lists.Add("Customer 241")
        txt_Lists.Add("Customer 242")
        txt_Lists.Add("Customer 243")
        txt_Lists.Add("Customer 244")
        txt_Lists.Add("Vendor Co. 1998")
        txt_Lists.Add("Customer 245")
        txt_Lists.Add("Customer 246")
        txt_Lists.Add("Customer 247")
        txt_Lists.Add("Customer 248")
        txt_Lists.Add("Customer 249")
        txt_Lists.Add("Customer 250")
        txt_Lists.Add("Customer 251")
        txt_Lists.Add("Customer 252")
        txt_Lists.Add("Customer 253")
        txt_Lists.Add("Test Case")
        txt_Lists.Add("Customer 254")
        txt_Lists.Add("Customer 255")
        txt_Lists.Add("Customer 256")
        txt_Lists.Add("Customer 257")
        txt_Lists.Add("Customer 258")
        txt_Lists.Add("Customer 259")
        txt_Lists.Add("Customer 260")
        txt_Lists.Add("Customer 261")
        txt_Lists.Add("Customer 262")
        txt_Lists.Add("Customer 263")
        txt_Lists.Add("Customer 264")
        txt_Lists.Add("Customer 265")
        txt_Lists.Add("Customer 266")
        txt_Lists.Add("Customer 267")
        txt_Lists.Add("Customer 268")
        txt_Lists.Add("Customer 269")
        txt_Lists.Add("Customer 270")
        txt_Lists.Add("Customer 271")
        txt_Lists.Add("Customer 272")
        txt_Lists.Add("Customer 273")
        txt_Lists.Add("Customer 274")
        txt_Lists.Add("Customer 275")
        txt_Lists.Add("Customer 276")
        txt_Lists.Add("Customer 277")
        txt_Lists.Add("Customer 278")
        txt_Lists.Add("Customer 279")
        txt_Lists.Add("Customer 280")
        txt_Lists.Add("Customer 281")
        txt_Lists.Add("Vendor Staffing")
        txt_Lists.Add("Customer 282")
        txt_Lists.Add("Customer 283")
        txt_Lists.Add("Customer 284")
        txt_Lists.Add("Customer 285")
        txt_Lists.Add("Customer 286")
        txt_Lists.Add("Customer 287")
        txt_Lists.Add("Customer 288")
        txt_Lists.Add("Customer 289")
        txt_Lists.Add("Customer 290")
        txt_Lists.Add("Customer 291")
        txt_Lists.Add("Customer 292")
        txt_Lists.Add("Customer 293")
        txt_Lists.Add("Customer 294")
        txt_Lists.Add("Customer 295")
        txt_Lists.Add("Customer 296")
        txt_Lists.Add("Customer 297")
        txt_Lists.Add("Customer 298")
        txt_Lists.Add("Customer 299")
        txt_Lists.Add("Customer 300")
        txt_Lists.Add("Customer 301")
        txt_Lists.Add("Customer 302")
        txt_Lists.Add("Customer 303")
        txt_Lists.Add("Customer 304")
        txt_Lists.Add("Customer 305")
        txt_Lists.Add("Customer 306")
        txt_Lists.Add("Customer 307")
        txt_Lists.Add("Customer 308")
        txt_Lists.Add("Customer 309")
        txt_Lists.Add("Customer 310")
        txt_Lists.Add("Customer 311")
        txt_Lists.Add("Customer 312")
        txt_Lists.Add("Customer 313")
        txt_Lists.Add("Customer 314")
        txt_Lists.Add("Customer 315")
        txt_Lists.Add("Customer 316")
        txt_Lists.Add("Customer 317")
        txt_Lists.Add("Customer 318")
        txt_Lists.Add("Customer 319")
        txt_Lists.Add("Customer 320")
        txt_Lists.Add("Customer 321")
        txt_Lists.Add("Customer 322")
        txt_Lists.Add("Customer 323")
        txt_Lists.Add("Customer 324")
        txt_Lists.Add("Customer 325")
        txt_Lists.Add("Customer 326")
        txt_Lists.Add("Customer 327")
        txt_Lists.Add("Customer 328")
        txt_Lists.Add("Customer 329")
        txt_Lists.Add("Customer 330")
        txt_Lists.Add("Customer 331")
        txt_Lists.Add("Customer 332")
        txt_Lists.Add("Customer 333")
        txt_Lists.Add("TEST_340")
        txt_Lists.Add("Customer 334")
        txt_Lists.Add("Customer 335")
        txt_Lists.Add("Customer 336")
        txt_Lists.Add("Customer 337")
        txt_Lists.Add("Customer 338")
        txt_Lists.Add("Customer 339")
        txt_Lists.Add("Customer 340")
        txt_Lists.Add("Customer 341")
        txt_Lists.Add("Customer 342")
        txt_Lists.Add("Customer 343")
        txt_Lists.Add("Customer 344")
        txt_Lists.Add("Customer 345")
        txt_Lists.Add("Customer 346")
        txt_Lists.Add("Customer 347")
        txt_Lists.Add("Customer 348")
        txt_Lists.Add("Customer 349")
        txt_Lists.Add("Customer 350")
        txt_Lists.Add("Customer 351")
        txt_Lists.Add("Customer 352")
        txt_Lists.Add("Customer 353")
        txt_Lists.Add("Customer 354")
        txt_Lists.Add("Customer 355")
        txt_Lists.Add("Customer 356")
        txt_Lists.Add("Customer 357")
        txt_Lists.Add("Customer 358")
        txt_Lists.Add("Customer 359")
        txt_Lists.Add("Customer 360")
        txt_Lists.Add("Customer 361")
        txt_Lists.Add("Customer 362")
        txt_Lists.Add("Customer 363")
        txt_Lists.Add("Customer 364")
        txt_Lists.Add("Customer 365")
        txt_Lists.Add("Customer 366")
        ' This second "-" takes ID 374, and the seven entries after it get IDs 375 to 381.
        txt_Lists.Add("-")
        txt_Lists.Add("Customer 367")
        txt_Lists.Add("Customer 368")
        txt_Lists.Add("Customer 369")
        txt_Lists.Add("Customer 370")
        txt_Lists.Add("Customer 371")
        txt_Lists.Add("Customer 372")
        txt_Lists.Add("Customer 373")
        ' ToArray returns a new array on each call. TypeProcess loops over its Length, so entries
        ' added here need no other change there.
        Return txt_Lists.ToArray()
    End Function
    ''' <summary>
    ''' Adds a "TypeProcess" table with ID and P_Name columns to ds_Table and gives it one row per
    ''' CustomerCase entry. Tables.Add throws DuplicateNameException when ds_Table already holds a
    ''' table of that name. TypeProcess_E_Tiger and TypeProcess_HR_openspace use the same name, so
    ''' only one of the three builders can run against a given DataSet.
    ''' </summary>
    Public Function TypeProcess(ByVal ds_Table As DataSet) As DataSet

        Dim da_Table As Object
        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        ' The list is read once here, and its Length sets the loop bound below. An empty list
        ' would leave the table with its columns but no rows.
        Dim X_Arr() As String = CustomerCase()
        MyTable1.TableName = "TypeProcess"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ' This Add sits outside any Try, so a duplicate name stops the method here and the
        ' exception reaches the caller.
        ds_Table.Tables.Add(MyTable1)
        Try
            ' The table was added just above and has no rows yet. Any exception from Clear
            ' is dropped by the empty Catch, so the rows below are still built.
            ds_Table.Tables("TypeProcess").Clear()

        Catch ex As Exception
        End Try
        ' With ID = i + 1, IDs run from 1 to 381 in list order. For i = 0 the row gets ID 1 and
        ' the first label.
        For i = 0 To X_Arr.Length - 1
            MyRow = ds_Table.Tables("TypeProcess").NewRow()
            MyRow("ID") = i + 1
            MyRow("P_Name") = X_Arr(i)
            ' Rows go to the table looked up by name. That is the same instance as MyTable1, since
            ' Tables.Add stores the table object it is passed.
            ds_Table.Tables("TypeProcess").Rows.Add(MyRow)

        Next i

        Return ds_Table
    End Function

    ''' <summary>
    ''' Label list for TypeProcess_E_Tiger, numbered on its own: position plus one gives the ID. The
    ''' first label is ID 1, the "-" is ID 2 and "Customer 374" is ID 3, across 133 entries. A name
    ''' may also appear in CustomerCase, as "Customer 312" does, and the two never conflict because
    ''' each list fills its own table.
    ''' </summary>
    Public Function CustomerCaseE_Tiger() As String()
        Dim txt_Lists As New List(Of String)
        txt_Lists.Add("ประมวลผลปกติ")
        ' This placeholder holds ID 2. Removing it would shift every later ID in this list down by
        ' one.
        txt_Lists.Add("-")
        txt_Lists.Add("Customer 374")
        txt_Lists.Add("Customer 375")
        txt_Lists.Add("Customer 376")
        txt_Lists.Add("security")
        txt_Lists.Add("Customer 377")
        txt_Lists.Add("Customer 378")
        txt_Lists.Add("Customer 379")
        txt_Lists.Add("Customer 380")
        txt_Lists.Add("Customer 381")
        txt_Lists.Add("Customer 382")
        txt_Lists.Add("Customer 383")
        txt_Lists.Add("Customer 384")
        txt_Lists.Add("Customer 385")
        txt_Lists.Add("Customer 386")
        txt_Lists.Add("Customer 387")
        txt_Lists.Add("Customer 388")
        txt_Lists.Add("Customer 389")
        txt_Lists.Add("Customer 390")
        txt_Lists.Add("Customer 391")
        txt_Lists.Add("Customer 392")
        txt_Lists.Add("Customer 393")
        txt_Lists.Add("Customer 394")
        txt_Lists.Add("Customer 395")
        txt_Lists.Add("Customer 396")
        txt_Lists.Add("Customer 397")
        txt_Lists.Add("Customer 398")
        txt_Lists.Add("Customer 399")
        txt_Lists.Add("Customer 400")
        txt_Lists.Add("Customer 401")
        txt_Lists.Add("Customer 287_32")
        txt_Lists.Add("Customer 402")
        txt_Lists.Add("Customer 403")
        txt_Lists.Add("Customer 404")
        txt_Lists.Add("Customer 405")
        txt_Lists.Add("Customer 406")
        txt_Lists.Add("Customer 407")
        txt_Lists.Add("Customer 408")
        txt_Lists.Add("Customer 409")
        txt_Lists.Add("Customer 410")
        txt_Lists.Add("Customer 411")
        txt_Lists.Add("Customer 412")
        txt_Lists.Add("Customer 413")
        txt_Lists.Add("Customer 312")
        txt_Lists.Add("Customer 414")
        txt_Lists.Add("Customer 415")
        txt_Lists.Add("Customer 416")
        txt_Lists.Add("49 ยกเลิก ย้ายไปชุดใหญ่")
        txt_Lists.Add("Customer 417")
        txt_Lists.Add("Customer 418")
        txt_Lists.Add("Customer 419")
        txt_Lists.Add("Customer 420")
        txt_Lists.Add("Customer 421")
        txt_Lists.Add("Customer 422")
        txt_Lists.Add("Customer 423")
        txt_Lists.Add("Customer 424")
        txt_Lists.Add("Customer 425 (eSmartPay+)")
        txt_Lists.Add("Customer 426")
        txt_Lists.Add("Customer 427")
        txt_Lists.Add("Customer 428 (eSmartPay+)")
        txt_Lists.Add("Customer 429")
        txt_Lists.Add("Customer 430")
        txt_Lists.Add("Customer 431")
        txt_Lists.Add("Customer 432")
        txt_Lists.Add("Customer 433 (eSmartPay+)")
        txt_Lists.Add("Customer 434  (eSmartPay+)")
        txt_Lists.Add("Customer 435")
        txt_Lists.Add("Customer 436")
        txt_Lists.Add("Customer 437")
        txt_Lists.Add("Customer 438 (eSmartPay+)")
        txt_Lists.Add("Customer 439 (eSmartPay+)")
        txt_Lists.Add("Customer 440")
        txt_Lists.Add("Customer 441")
        txt_Lists.Add("Customer 442  (eSmartPay+)")
        txt_Lists.Add("Customer 443")
        txt_Lists.Add("Customer 444")
        txt_Lists.Add("Customer 445")
        txt_Lists.Add("Customer 446")
        txt_Lists.Add("Customer 447")
        txt_Lists.Add("Customer 448   (eSmary pay+)")
        txt_Lists.Add("Customer 449")
        txt_Lists.Add("Customer 450")
        txt_Lists.Add("Customer 451")
        txt_Lists.Add("Customer 452")
        txt_Lists.Add("Customer 453")
        txt_Lists.Add("Customer 454")
        txt_Lists.Add("Customer 455")
        txt_Lists.Add("Customer 456")
        txt_Lists.Add("Customer 457")
        txt_Lists.Add("Customer 458")
        txt_Lists.Add("Customer 459")
        txt_Lists.Add("Customer 460")
        txt_Lists.Add("Customer 461")
        txt_Lists.Add("Customer 462")
        txt_Lists.Add("Customer 463")
        txt_Lists.Add("Customer 464")
        txt_Lists.Add("Customer 465")
        txt_Lists.Add("Customer 466")
        txt_Lists.Add("Customer 467")
        txt_Lists.Add("Customer 468")
        txt_Lists.Add("Customer 469")
        txt_Lists.Add("Customer 470")
        txt_Lists.Add("Customer 471")
        txt_Lists.Add("Customer 472")
        txt_Lists.Add("Customer 473")
        txt_Lists.Add("Customer 474")
        txt_Lists.Add("Customer 475")
        txt_Lists.Add("Customer 476")
        txt_Lists.Add("Customer 477")
        txt_Lists.Add("Customer 478")
        txt_Lists.Add("Customer 479")
        txt_Lists.Add("Customer 480")
        txt_Lists.Add("Customer 481")
        txt_Lists.Add("Customer 482")
        txt_Lists.Add("Customer 483")
        txt_Lists.Add("Customer 484")
        txt_Lists.Add("Customer 485")
        txt_Lists.Add("Customer 486")
        txt_Lists.Add("Customer 487")
        txt_Lists.Add("Customer 488")
        txt_Lists.Add("Customer 489")
        txt_Lists.Add("Customer 490")
        txt_Lists.Add("Customer 491")
        txt_Lists.Add("Customer 492")
        txt_Lists.Add("Customer 493")
        txt_Lists.Add("Customer 494")
        txt_Lists.Add("Customer 495")
        txt_Lists.Add("Customer 496")
        txt_Lists.Add("Customer 497")
        txt_Lists.Add("Customer 498")
        txt_Lists.Add("Customer 499")
        txt_Lists.Add("Customer 500")

        ' A new array is returned each time, so a caller that changes it does not affect later
        ' calls.
        Return txt_Lists.ToArray()
    End Function

    ''' <summary>
    ''' Follows the same steps as TypeProcess but fills the table from CustomerCaseE_Tiger, giving
    ''' IDs 1 to 133 under the shared table name "TypeProcess". Because the name is shared, this
    ''' builder and the other two TypeProcess builders exclude one another on a single DataSet.
    ''' </summary>
    Public Function TypeProcess_E_Tiger(ByVal ds_Table As DataSet) As DataSet

        Dim da_Table As Object
        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr() As String = CustomerCaseE_Tiger()
        MyTable1.TableName = "TypeProcess"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ' If the DataSet already has a "TypeProcess" table, this Add throws before the Try below
        ' is reached.
        ds_Table.Tables.Add(MyTable1)
        Try
            ' The table was added on the previous line and has no rows yet. Any exception from
            ' Clear is dropped by the empty Catch.
            ds_Table.Tables("TypeProcess").Clear()

        Catch ex As Exception
        End Try
        ' The loop bound comes from the array, so IDs follow the list length: 133 entries give IDs
        ' 1 to 133.
        For i = 0 To X_Arr.Length - 1
            MyRow = ds_Table.Tables("TypeProcess").NewRow()
            MyRow("ID") = i + 1
            MyRow("P_Name") = X_Arr(i)
            ds_Table.Tables("TypeProcess").Rows.Add(MyRow)

        Next i

        Return ds_Table
    End Function



    ''' <summary>
    ''' Six-entry list for TypeProcess_HR_openspace. As in the other lists, position plus one
    ''' becomes the ID, so "Customer 017" is ID 2 and "Customer 502" is ID 6.
    ''' </summary>
    Public Function CustomerCaseC_DorbeLio() As String()
        Dim txt_Lists As New List(Of String)
        txt_Lists.Add("ประมวลผลปกติ")
        txt_Lists.Add("Customer 017")
        txt_Lists.Add("Vendor Co.")
        txt_Lists.Add("Customer 329")
        txt_Lists.Add("Customer 501")
        txt_Lists.Add("Customer 502")

        Return txt_Lists.ToArray()
    End Function

    ''' <summary>
    ''' Same shape as TypeProcess and the same table name "TypeProcess", filled from
    ''' CustomerCaseC_DorbeLio.
    ''' </summary>
    Public Function TypeProcess_HR_openspace(ByVal ds_Table As DataSet) As DataSet

        Dim da_Table As Object
        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        ' The six entries give IDs 1 to 6. The table name repeats TypeProcess's, so calling this
        ' builder after either other TypeProcess builder on the same DataSet throws at the Add
        ' below.
        Dim X_Arr() As String = CustomerCaseC_DorbeLio()
        MyTable1.TableName = "TypeProcess"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ds_Table.Tables.Add(MyTable1)
        Try
            ds_Table.Tables("TypeProcess").Clear()

        Catch ex As Exception
        End Try
        For i = 0 To X_Arr.Length - 1
            MyRow = ds_Table.Tables("TypeProcess").NewRow()
            MyRow("ID") = i + 1
            MyRow("P_Name") = X_Arr(i)
            ds_Table.Tables("TypeProcess").Rows.Add(MyRow)

        Next i

        Return ds_Table
    End Function

    ''' <summary>
    ''' Reloads every row of TAM_StatusInout into a table of the same name through da_Table. Clear
    ''' runs first so rows from an earlier load are dropped. On the first call the table does not
    ''' exist yet: Tables returns Nothing, the Clear call raises NullReferenceException, and the
    ''' Catch swallows it so the load still goes ahead.
    ''' </summary>
    Public Function TAM_StatusInout(ByVal ds_Table As DataSet, ByVal da_Table As Object) As DataSet
        Try
            ds_Table.Tables("TAM_StatusInout").Clear()

        Catch ex As Exception
        End Try
        ' sqlStr is not a local variable here. It is overwritten on this line and read by the
        ' GetDataset call right after, so nothing that assigns sqlStr may come between the two
        ' lines.
        sqlStr = "select *  from TAM_StatusInout"
        ' da_Table is typed Object, so GetDataset is bound at run time. An object without a
        ' matching GetDataset taking a DataSet and two strings fails only when this line runs.
        ' Errors are not caught here and reach the caller.
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_StatusInout")

        Return ds_Table
    End Function
    ''' <summary>
    ''' Reloads the TAM_JobOT rows for the logged-in company only. It uses the same clear-then-fill
    ''' order as TAM_StatusInout.
    ''' </summary>
    Public Function TAM_JobOT(ByVal ds_Table As DataSet, ByVal da_Table As Object) As DataSet
        Try
            ds_Table.Tables("TAM_JobOT").Clear()

        Catch ex As Exception
        End Try
        ' LoginTime.ID_Company is joined into the text as it stands. A company ID of 5 produces
        ' "select *  from TAM_JobOT Where ID_Company=5", so the value must form a valid SQL
        ' literal.
        sqlStr = "select *  from TAM_JobOT Where ID_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_JobOT")

        Return ds_Table
    End Function
    ''' <summary>
    ''' Loads the TAM_FoodShiftCase rows whose CustomerCase equals LoginTime.TypeProcess into
    ''' "FoodShiftCase". Unlike the other loaders, a failing fetch is swallowed. The function then
    ''' reaches End Function without a Return and yields Nothing, so on error the caller gets
    ''' Nothing instead of ds_Table.
    ''' </summary>
    Public Function FoodShiftCase(ByVal ds_Table As DataSet, ByVal da_Table As Object) As DataSet
        ' Only TypeProcess 14 sorts by FoodShiftType; every other value sorts by FunctionCase. For
        ' 14 the text becomes "select * from TAM_FoodShiftCase where CustomerCase=14 order by
        ' FoodShiftType".
        If LoginTime.TypeProcess = 14 Then
            sqlStr = "select * from TAM_FoodShiftCase where CustomerCase=" & LoginTime.TypeProcess & " order by   FoodShiftType"
        Else
            sqlStr = "select * from TAM_FoodShiftCase where CustomerCase=" & LoginTime.TypeProcess & " order by   FunctionCase"
        End If
        Try
            ' Clearing before the fetch stops rows from an earlier call from remaining. The Catch
            ' covers the first call, when no such table exists.
            ds_Table.Tables("FoodShiftCase").Clear()
        Catch ex As Exception
        End Try
        Try
            da_Table.GetDataset(ds_Table, sqlStr, "FoodShiftCase")
            Return ds_Table
        Catch
        End Try
    End Function
    ''' <summary>
    ''' Reloads TAM_Leave into a table of the same name. Which rows are loaded depends on
    ''' LoginTime.TypeProcess.
    ''' </summary>
    Public Function TAM_Leave(ByVal ds_Table As DataSet, ByVal da_Table As Object) As DataSet

        Dim i As Integer
        Try
            ds_Table.Tables("TAM_Leave").Clear()

        Catch ex As Exception
        End Try
        sqlStr = "select *  from TAM_Leave    "
        ' For TypeProcess 61 the whole query is replaced rather than extended, keeping only rows
        ' with ID_Leave up to 20. Every other value loads all rows.
        If LoginTime.TypeProcess = 61 Then sqlStr = "select *  from TAM_Leave  Where ID_Leave <=20 "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Leave")

        Return ds_Table
    End Function
    ''' <summary>
    ''' Adds a TAM_Month table of twelve rows with IDs 1 to 12. Each row names its month in Thai
    ''' when LoginTime.Lang is "T". Any other value, including Nothing (which compares as an empty
    ''' string), gives English.
    ''' </summary>
    Public Function TAM_Month(ByVal ds_Table As DataSet) As DataSet
        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr() As String
        ' Both arrays must keep twelve entries in calendar order, because the loop below reads
        ' indexes 0 to 11 by position.
        Dim Month_T() As String = New String() {"มกราคม", "กุมภาพันธ์", "มีนาคม", "เมษายน", "พฤษภาคม", "มิถุนายน", "กรกฏาคม", "สิงหาคม", "กันยายน", "ตุลาคม", "พฤศจิกายน", "ธันวาคม"}
        Dim Month_E() As String = New String() {"January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"}
        If LoginTime.Lang = "T" Then
            X_Arr = Month_T
        Else
            X_Arr = Month_E
        End If
        MyTable1.TableName = "TAM_Month"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("M_Name", GetType(String)))
        ds_Table.Tables.Add(MyTable1)
        Try
            ds_Table.Tables("TAM_Month").Clear()

        Catch ex As Exception
        End Try
        ' ID i pairs with X_Arr(i - 1), so ID 1 takes the first entry. With Lang "E", ID 3 is
        ' "March".
        For i = 1 To 12
            MyRow = ds_Table.Tables("TAM_Month").NewRow()

            MyRow("ID") = i
            MyRow("M_Name") = X_Arr(i - 1)
            ds_Table.Tables("TAM_Month").Rows.Add(MyRow)
        Next i

        Return ds_Table
    End Function
    ''' <summary>
    ''' Adds a TAM_Period table of five rows with IDs 1 to 5, labelled "Period n" in English or the
    ''' Thai form when LoginTime.Lang is "T".
    ''' </summary>
    Public Function TAM_Period(ByVal ds_Table As DataSet) As DataSet
        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr() As String
        Dim P_T() As String = New String() {"งวดที่ 1", "งวดที่ 2", "งวดที่ 3", "งวดที่ 4", "งวดที่ 5"}
        Dim P_E() As String = New String() {"Period 1", "Period 2", "Period 3", "Period 4", "Period 5"}
        If LoginTime.Lang = "T" Then
            X_Arr = P_T
        Else
            X_Arr = P_E
        End If

        MyTable1.TableName = "TAM_Period"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ds_Table.Tables.Add(MyTable1)
        Try
            ds_Table.Tables("TAM_Period").Clear()

        Catch ex As Exception
        End Try
        ' The bound of 5 is fixed. Adding a sixth period means growing both arrays and raising
        ' this bound together.
        For i = 1 To 5
            MyRow = ds_Table.Tables("TAM_Period").NewRow()

            MyRow("ID") = i
            MyRow("P_Name") = X_Arr(i - 1)
            ds_Table.Tables("TAM_Period").Rows.Add(MyRow)
        Next i

        Return ds_Table
    End Function


    ''' <summary>
    ''' Adds a TAM_TypeLeave table of four leave kinds with IDs 1 to 4. The labels follow
    ''' LoginTime.Lang as in TAM_Month.
    ''' </summary>
    Public Function TAM_TypeLeave(ByVal ds_Table As DataSet) As DataSet
        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr() As String
        Dim P_T() As String = New String() {"ลาเต็มวัน", "ลาช่วงเวลา", "ลาครึ่งวันแรก", "ลาครึ่งวันหลัง"}
        Dim P_E() As String = New String() {"Full-day leave", "Part-time leave", "First-half day leave", "Second-half day leave"}
        If LoginTime.Lang = "T" Then
            X_Arr = P_T
        Else
            X_Arr = P_E
        End If

        MyTable1.TableName = "TAM_TypeLeave"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ds_Table.Tables.Add(MyTable1)
        Try
            ds_Table.Tables("TAM_TypeLeave").Clear()

        Catch ex As Exception
        End Try
        ' ID = i + 1, so with English labels ID 3 is "First-half day leave" and ID 4 is
        ' "Second-half day leave".
        For i = 0 To 3
            MyRow = ds_Table.Tables("TAM_TypeLeave").NewRow()

            MyRow("ID") = i + 1
            MyRow("P_Name") = X_Arr(i)
            ds_Table.Tables("TAM_TypeLeave").Rows.Add(MyRow)
        Next i

        Return ds_Table
    End Function
    ''' <summary>
    ''' Adds a two-row TAM_TypeMoney table whose ID column is Boolean rather than Integer.
    ''' </summary>
    Public Function TAM_TypeMoney(ByVal ds_Table As DataSet) As DataSet
        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr() As String
        Dim P_T() As String = New String() {"ลาหักเงิน", "ลาไม่หักเงิน"}
        Dim P_E() As String = New String() {"Leave without pay", "Leave with pay"}
        If LoginTime.Lang = "T" Then
            X_Arr = P_T
        Else
            X_Arr = P_E
        End If

        MyTable1.TableName = "TAM_TypeMoney"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Boolean)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ds_Table.Tables.Add(MyTable1)
        Try
            ds_Table.Tables("TAM_TypeMoney").Clear()

        Catch ex As Exception
        End Try
        For i = 0 To 1
            MyRow = ds_Table.Tables("TAM_TypeMoney").NewRow()

            ' Assigning the Integer i to the Boolean column turns 0 into False and 1 into True.
            ' "Leave without pay" is stored under False and "Leave with pay" under True, so
            ' callers matching on ID must compare Booleans.
            MyRow("ID") = i
            MyRow("P_Name") = X_Arr(i)
            ds_Table.Tables("TAM_TypeMoney").Rows.Add(MyRow)
        Next i

        Return ds_Table
    End Function
    ''' <summary>
    ''' Adds a two-row TAM_TypeOTExIN table keyed by a Boolean ID. Its labels depend on two
    ''' LoginTime switches as well as on Lang.
    ''' </summary>
    Public Function TAM_TypeOTExIN(ByVal ds_Table As DataSet) As DataSet
        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr() As String
        Dim P_T() As String = New String() {"โอทีในตำแหน่ง", "โอทีนอกตำแหน่ง"}
        ' P_E holds the same strings as P_T. When neither switch is 1, the labels are therefore
        ' the same whatever Lang is.
        Dim P_E() As String = New String() {"โอทีในตำแหน่ง", "โอทีนอกตำแหน่ง"}

        Dim P_TN() As String = New String() {"จ่ายเงิน", "เป็นลา"}
        Dim P_EN() As String = New String() {"Pay", "Leave"}
        ' Type_OpenOTHoTel or Type_LeaveOT equal to 1 selects the pay/leave labels, and VB's Or
        ' evaluates both sides. For example, Type_LeaveOT = 1 with Lang "E" stores "Pay" under
        ' False and "Leave" under True.
        If LoginTime.Type_OpenOTHoTel = 1 Or LoginTime.Type_LeaveOT = 1 Then
            If LoginTime.Lang = "T" Then
                X_Arr = P_TN
            Else
                X_Arr = P_EN
            End If
        Else
            If LoginTime.Lang = "T" Then
                X_Arr = P_T
            Else
                X_Arr = P_E
            End If
        End If
        MyTable1.TableName = "TAM_TypeOTExIN"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Boolean)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ds_Table.Tables.Add(MyTable1)
        Try
            ds_Table.Tables("TAM_TypeOTExIN").Clear()

        Catch ex As Exception
        End Try
        For i = 0 To 1
            MyRow = ds_Table.Tables("TAM_TypeOTExIN").NewRow()

            ' As in TAM_TypeMoney, 0 and 1 become False and True, so the first label of the chosen
            ' pair is stored under False.
            MyRow("ID") = i
            MyRow("P_Name") = X_Arr(i)
            ds_Table.Tables("TAM_TypeOTExIN").Rows.Add(MyRow)
        Next i

        Return ds_Table
    End Function
    ''' <summary>
    ''' Adds a TAM_Year table of eleven consecutive years around the current year.
    ''' </summary>
    Public Function TAM_Year(ByVal ds_Table As DataSet) As DataSet
        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr() As String

        MyTable1.TableName = "TAM_Year"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ds_Table.Tables.Add(MyTable1)
        Try
            ds_Table.Tables("TAM_Year").Clear()

        Catch ex As Exception
        End Try
        ' i runs from -3 to 7. ID = i + 4 maps this range to 1..11, and P_Name = Now.Year + i. For
        ' a current year Y, ID 1 is Y-3, ID 4 is Y and ID 11 is Y+7. The Integer sum is stored as
        ' text because P_Name is a String column.
        For i = -3 To 7
            MyRow = ds_Table.Tables("TAM_Year").NewRow()

            MyRow("ID") = i + 4
            MyRow("P_Name") = Now.Year + i
            ds_Table.Tables("TAM_Year").Rows.Add(MyRow)
        Next i

        Return ds_Table
    End Function

    ''' <summary>
    ''' Adds a TAM_TypeOT table of three rows, each with an Integer ID, a one-letter code in P_Type
    ''' and a label in P_Name. A code and its label share the same array index.
    ''' </summary>
    Public Function TAM_TypeOT(ByVal ds_Table As DataSet) As DataSet

        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr() As String
        Dim i_Type() As String = New String() {"S", "E", "B"}
        Dim i_name() As String
        Dim P_T() As String = New String() {"ขอโอทีก่อนเริ่มงาน", "ขอโอทีหลังเลิกงาน", "ขอโอทีพักเที่ยง"}
        Dim P_E() As String = New String() {"OT asking before starting work", "OT asking after starting work", "OT asking for lunchtime"}

        If LoginTime.Lang = "T" Then
            i_name = P_T
            ' X_Arr gets the code array in both branches, so only the label array follows Lang and
            ' the codes never change.
            X_Arr = i_Type
        Else
            i_name = P_E
            X_Arr = i_Type
        End If

        MyTable1.TableName = "TAM_TypeOT"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("P_Type", GetType(String)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ds_Table.Tables.Add(MyTable1)
        Try
            ds_Table.Tables("TAM_TypeOT").Clear()

        Catch ex As Exception
        End Try
        ' ID 1 gets code "S", ID 2 gets "E" and ID 3 gets "B", each with the label at the same
        ' index.
        For i = 1 To 3
            MyRow = ds_Table.Tables("TAM_TypeOT").NewRow()

            MyRow("ID") = i
            MyRow("P_Name") = i_name(i - 1)
            MyRow("P_Type") = X_Arr(i - 1)
            ds_Table.Tables("TAM_TypeOT").Rows.Add(MyRow)
        Next i

        Return ds_Table
    End Function
    ''' <summary>
    ''' Adds an Approve_TypeOT table of nine approval-state codes with Thai labels only.
    ''' LoginTime.Lang is not consulted.
    ''' </summary>
    Public Function Approve_TypeOT(ByVal ds_Table As DataSet) As DataSet

        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr() As String
        ' Codes and labels pair by index: "1" to "6" take the six waiting-for-approver labels in
        ' order, then "A", "R" and "P" take the last three. Adding a code means adding its label
        ' at the same index and raising the loop bound of 9.
        Dim i_Type() As String = New String() {"1", "2", "3", "4", "5", "6", "A", "R", "P"}
        Dim i_name() As String
        Dim P_T() As String = New String() {"รอคนอนุมัติคนที่ 1", "รอคนอนุมัติคนที่ 2", _
                                            "รอคนอนุมัติคนที่ 3", "รอคนอนุมัติคนที่ 4", _
                                            "รอคนอนุมัติคนที่ 5", "รอคนอนุมัติคนที่ 6", "อนุมัติ", "รอหัวหน้าอนุมัติ", "รอบุคคลอนุมัติ"}

        i_name = P_T
        X_Arr = i_Type

        MyTable1.TableName = "Approve_TypeOT"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("P_Type", GetType(String)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ds_Table.Tables.Add(MyTable1)
        Try
            ds_Table.Tables("Approve_TypeOT").Clear()

        Catch ex As Exception
        End Try
        ' ID runs 1 to 9 beside the code, so ID 7 carries code "A" and ID 9 carries "P".
        For i = 1 To 9
            MyRow = ds_Table.Tables("Approve_TypeOT").NewRow()

            MyRow("ID") = i
            MyRow("P_Name") = i_name(i - 1)
            MyRow("P_Type") = X_Arr(i - 1)
            ds_Table.Tables("Approve_TypeOT").Rows.Add(MyRow)
        Next i

        Return ds_Table
    End Function

    ''' <summary>
    ''' Adds a TAM_TypeProcess table of two rows: ID 1 with code "D" and ID 2 with code "M". The
    ''' label of each follows Lang, while the codes are shared by both branches.
    ''' </summary>
    Public Function TAM_TypeProcess(ByVal ds_Table As DataSet) As DataSet

        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr() As String
        Dim i_Type() As String = New String() {"D", "M"}
        Dim i_name() As String
        Dim P_T() As String = New String() {"รายวัน", "รายเดือน"}
        Dim P_E() As String = New String() {"Daily", "Monthly"}

        If LoginTime.Lang = "T" Then
            i_name = P_T
            X_Arr = i_Type
        Else
            i_name = P_E
            X_Arr = i_Type
        End If

        MyTable1.TableName = "TAM_TypeProcess"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("P_Type", GetType(String)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ds_Table.Tables.Add(MyTable1)
        Try
            ds_Table.Tables("TAM_TypeProcess").Clear()

        Catch ex As Exception
        End Try
        For i = 1 To 2
            MyRow = ds_Table.Tables("TAM_TypeProcess").NewRow()

            MyRow("ID") = i
            MyRow("P_Name") = i_name(i - 1)
            MyRow("P_Type") = X_Arr(i - 1)
            ds_Table.Tables("TAM_TypeProcess").Rows.Add(MyRow)
        Next i

        Return ds_Table
    End Function
    ''' <summary>
    ''' Reloads TAM_PlateHoliday sorted by NamePlateHoliday. It uses the same clear-then-fill order
    ''' and late-bound call as TAM_StatusInout.
    ''' </summary>
    Public Function TAM_PlateHoliday(ByVal ds_Table As DataSet, ByVal da_Table As Object) As DataSet
        Try
            ds_Table.Tables("TAM_PlateHoliday").Clear()

        Catch ex As Exception
        End Try
        sqlStr = "select *  from TAM_PlateHoliday Order by NamePlateHoliday "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_PlateHoliday")
        Return ds_Table
    End Function
    ''' <summary>
    ''' Adds a TAM_SelectGroup table of six rows whose labels are the captions in LoginTime.L_Cmb1
    ''' to L_Cmb6, read at call time. ID n carries L_Cmbn, so later changes to those captions are
    ''' not reflected until the table is rebuilt in a new DataSet.
    ''' </summary>
    Public Function TAM_SelectGroup(ByVal ds_Table As DataSet) As DataSet

        Dim i As Integer
        Dim MyTable1 As New DataTable
        Dim MyRow As DataRow
        Dim Y_Arr() As String
        Dim L_Group() As String = New String() {LoginTime.L_Cmb1, LoginTime.L_Cmb2, _
        LoginTime.L_Cmb3, LoginTime.L_Cmb4, LoginTime.L_Cmb5, LoginTime.L_Cmb6}
        Y_Arr = L_Group

        MyTable1.TableName = "TAM_SelectGroup"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ds_Table.Tables.Add(MyTable1)

        Try
            ds_Table.Tables("TAM_SelectGroup").Clear()

        Catch
        End Try
        For i = 1 To 6
            MyRow = ds_Table.Tables("TAM_SelectGroup").NewRow()
            MyRow("ID") = i
            MyRow("P_Name") = Y_Arr(i - 1)

            ds_Table.Tables("TAM_SelectGroup").Rows.Add(MyRow)
        Next i

        Return ds_Table

    End Function
    ''' <summary>
    ''' Loads the logged-in company's TAM_GroupReport rows and writes into each row's P_Name one
    ''' display string built from its Group1, Group2 and Group3 columns. Table creation sits inside
    ''' a Try, so a second call on the same DataSet does not throw: the Add fails quietly, and the
    ''' existing table is cleared and refilled.
    ''' </summary>
    Public Function TAM_GroupReport(ByVal ds_Table As DataSet, ByVal da_Table As Object) As DataSet
        Dim MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim j As Integer
        Dim Group2Text As String
        Dim Group_() As String
        Try
            MyTable1.TableName = "TAM_GroupReport"
            ' The loop below writes to P_Name, so the column is defined here before the fill,
            ' alongside whatever columns the query brings in.
            MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
            ds_Table.Tables.Add(MyTable1)
        Catch ex As Exception
        End Try

        Try
            ds_Table.Tables("TAM_GroupReport").Clear()

        Catch
        End Try
        ' Filters by company with the ID joined into the text, in the same way as TAM_JobOT.
        sqlStr = "Select TAM_GroupReport.* From TAM_GroupReport Where ID_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_GroupReport")

        Dim Group1Text As String

        ' Index 0 collects the final text, and indexes 1 to 3 hold the chains built from Group1,
        ' Group2 and Group3.
        Dim Group_All(3) As String
        For Each MyRow In ds_Table.Tables("TAM_GroupReport").Rows
            ' Assigning a DBNull field to a String raises InvalidCastException, so Group1, Group2
            ' and Group3 must be non-null in every loaded row.
            Group1Text = MyRow("Group1")
            ' Split on commas always gives at least one element. An empty Group1 gives a single
            ' empty element, which is passed to Getstr like any other.
            Group_ = Split(Group1Text, ",")
            Group_All(0) = ""
            Group_All(1) = ""
            ' Each piece's Getstr result is added to the chain, joined with " -> " only once the
            ' chain is non-empty. If the first piece's result is empty, it adds nothing and the
            ' next piece starts the chain. Group1 "a,b,c" yields Getstr("a") -> Getstr("b") ->
            ' Getstr("c").
            For j = 0 To Group_.Length - 1

                If Group_All(1) = "" Then
                    Group_All(1) = Getstr(Group_(j))
                Else
                    Group_All(1) = Group_All(1) & " -> " & Getstr(Group_(j))

                End If
            Next
            ' Group_All(0) was reset to "" above. If the first chain is empty, the final text
            ' therefore does not start with "1. ".
            If Group_All(1) <> "" Then
                Group_All(0) = "1. " & Group_All(1)
            End If
            '______________________2______________________________________

            Group2Text = MyRow("Group2")
            ' Group_All(2) is reset for each row, so a chain from the previous row cannot leak
            ' into this one.
            Group_ = Split(Group2Text, ",")
            Group_All(2) = ""
            For j = 0 To Group_.Length - 1

                If Group_All(2) = "" Then
                    Group_All(2) = Getstr(Group_(j))

                Else
                    Group_All(2) = Group_All(2) & " -> " & Getstr(Group_(j))

                End If
            Next
            If Group_All(2) <> "" Then
                ' Appends after whatever index 0 holds. With an empty first chain and a second
                ' chain Y, the text becomes "   || 2. Y", starting with the separator.
                Group_All(0) = Group_All(0) & "   || 2. " & Group_All(2)
            End If

            '______________________3______________________________________
            Dim Group3Text As String = MyRow("Group3")
            Group_ = Split(Group3Text, ",")
            Group_All(3) = ""
            For j = 0 To Group_.Length - 1

                If Group_All(3) = "" Then
                    Group_All(3) = Getstr(Group_(j))

                Else
                    Group_All(3) = Group_All(3) & " -> " & Getstr(Group_(j))

                End If
            Next
            If Group_All(3) <> "" Then
                ' With chains X, empty and Z, the final text is "1. X   || 3. Z". An empty chain
                ' adds neither its number nor its separator.
                Group_All(0) = Group_All(0) & "   || 3. " & Group_All(3)
            End If

            '____________________________________________________________
            MyRow("P_Name") = Group_All(0)
        Next

        Return ds_Table
    End Function
    ''' <summary>
    ''' Adds a TypeDiligenReport table of three report scopes with IDs 1 to 3: all employees, those
    ''' who received the diligence allowance, and those who did not. The labels follow Lang.
    ''' </summary>
    Public Function TypeDiligenReport(ByVal ds_Table As DataSet) As DataSet

        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr() As String
        Dim P_T() As String = New String() {"พนักงานทั้งหมด", "พนักงานที่ได้รับเบี้ยขยัน", "พนักงานที่ไม่ได้รับเบี้ยขยัน"}
        Dim P_E() As String = New String() {"All employee", "Only employee with received diligent allowances", "Only employee without received diligent allowances"}
        If LoginTime.Lang = "T" Then
            X_Arr = P_T
        Else
            X_Arr = P_E
        End If

        MyTable1.TableName = "TypeDiligenReport"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ds_Table.Tables.Add(MyTable1)
        Try
            ds_Table.Tables("TypeDiligenReport").Clear()

        Catch ex As Exception
        End Try
        For i = 0 To 2
            MyRow = ds_Table.Tables("TypeDiligenReport").NewRow()

            MyRow("ID") = i + 1
            MyRow("P_Name") = X_Arr(i)
            ds_Table.Tables("TypeDiligenReport").Rows.Add(MyRow)
        Next i

        Return ds_Table
    End Function
    ''' <summary>
    ''' Reloads every row of TAM_ShifttemplateDetail, clearing first as the other loaders do.
    ''' </summary>
    Public Function TAM_ShifttemplateDetail(ByVal ds_Table As DataSet, ByVal da_Table As Object) As DataSet
        Try
            ds_Table.Tables("TAM_ShifttemplateDetail").Clear()

        Catch ex As Exception
        End Try
        sqlStr = "select *  from TAM_ShifttemplateDetail"
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ShifttemplateDetail")

        Return ds_Table
    End Function
    ''' <summary>
    ''' Adds a TAM_Case table of ten comparison and logical operators as display text. ID n holds
    ''' the nth entry, so ID 1 is "=" and ID 10 is "(  )".
    ''' </summary>
    Public Function TAM_Case(ByVal ds_Table As DataSet) As DataSet
        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr() As String
        Dim name_() As String = New String() {"=", ">", "<", _
        "<>", "OR", "AND", "BETWEEN", "IN", "NOT IN", "(  )"}

        X_Arr = name_
        MyTable1.TableName = "TAM_Case"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ds_Table.Tables.Add(MyTable1)
        Try
            ds_Table.Tables("TAM_Case").Clear()

        Catch ex As Exception
        End Try
        ' The bound of 10 matches the operator array. Adding an operator means raising it as well.
        For i = 1 To 10
            MyRow = ds_Table.Tables("TAM_Case").NewRow()

            MyRow("ID") = i
            MyRow("P_Name") = X_Arr(i - 1)
            ds_Table.Tables("TAM_Case").Rows.Add(MyRow)
        Next i

        Return ds_Table
    End Function
    ''' <summary>
    ''' Adds a TAM_ReportCase table of report filter options. Each row holds an auto-numbered P_ID,
    ''' a Boolean CK default tick, a caption in C_Name and a SQL predicate fragment in Where. Case_
    ''' = 103 pre-ticks a chosen set of rows and splits each leave type into two rows. Any other
    ''' value leaves those rows unticked and gives one combined row per leave type.
    ''' </summary>
    Public Function TAM_ReportCase(ByVal ds_Table As DataSet, ByVal Case_ As Integer) As DataSet
        Dim MyTable, MyRow As DataRow
        '*************Report Case*********
        Dim MyTable1 As New DataTable
        MyTable1.TableName = "TAM_ReportCase"
        MyTable1.Columns.Add(New DataColumn("P_ID", GetType(Int64)))
        ' Seed 1 and step 1 number the rows 1, 2, 3 and so on in the order they are added. P_ID
        ' therefore follows the row order below, and no row sets it itself.
        MyTable1.Columns(0).AutoIncrement = True
        MyTable1.Columns(0).AutoIncrementStep = 1
        MyTable1.Columns(0).AutoIncrementSeed = 1
        MyTable1.Columns.Add(New DataColumn("CK", GetType(Boolean)))
        MyTable1.Columns.Add(New DataColumn("C_Name", GetType(String)))
        MyTable1.Columns.Add(New DataColumn("Where", GetType(String)))
        ds_Table.Tables.Add(MyTable1)


        Dim i As Integer
        Try
            ds_Table.Tables("TAM_ReportCase").Clear()

        Catch ex As Exception
        End Try
        '*************Report Case*********
        MyRow = ds_Table.Tables("TAM_ReportCase").NewRow()
        If Case_ = 103 Then
            ' CK is Boolean, so 1 is stored as True and 0 as False.
            MyRow("CK") = 1
        Else
            MyRow("CK") = 0
        End If
        MyRow("C_Name") = ModulClass.TMsg.ขาดงาน
        ' For TypeProcess 69, this first row uses the same C_DayAbs_D>0 fragment as the second
        ' row. Otherwise it requires both missing-swipe flags and TypeOT 'N'.
        If LoginTime.TypeProcess = 69 Then
            MyRow("Where") = "  ( C_DayAbs_D>0 ) "
        Else
            ' This fragment names its columns without a table prefix, while other rows use
            ' TAM_TimeDay. The query it is placed into must resolve each name to one table.
            MyRow("Where") = "  ((ckNo_TimeIn = 1) AND (ckNo_TimeOut = 1) AND (TypeOT = 'N')) "
        End If
        ds_Table.Tables("TAM_ReportCase").Rows.Add(MyRow)
        '*****************************

        '*****************************
        MyRow = ds_Table.Tables("TAM_ReportCase").NewRow()
        If Case_ = 103 Then
            MyRow("CK") = 1
        Else
            MyRow("CK") = 0
        End If
        MyRow("C_Name") = ModulClass.TMsg.ทุกกรณีที่คิดเป็นขาดงาน
        ' Row two: absence counted by C_DayAbs_D, pre-ticked only for Case_ 103.
        MyRow("Where") = "  ( C_DayAbs_D>0 ) "
        ds_Table.Tables("TAM_ReportCase").Rows.Add(MyRow)
        '*****************************

        '*****************************
        MyRow = ds_Table.Tables("TAM_ReportCase").NewRow()
        If Case_ = 103 Then
            MyRow("CK") = 1
        Else
            MyRow("CK") = 0
        End If
        MyRow("C_Name") = ModulClass.TMsg.สาย
        ' Late arrival is matched by a non-zero Late_TimeIn on TAM_TimeDay.
        MyRow("Where") = " (TAM_TimeDay.Late_TimeIn<>0   ) "
        ds_Table.Tables("TAM_ReportCase").Rows.Add(MyRow)
        '*****************************

        '*****************************
        MyRow = ds_Table.Tables("TAM_ReportCase").NewRow()
        ' Break-related rows are never pre-ticked, even when Case_ is 103.
        MyRow("CK") = 0
        MyRow("C_Name") = ModulClass.TMsg.สาย & ModulClass.TMsg.พัก
        MyRow("Where") = " (Late_TimeIn_Break <>0   ) "
        ds_Table.Tables("TAM_ReportCase").Rows.Add(MyRow)
        '*****************************

        MyRow = ds_Table.Tables("TAM_ReportCase").NewRow()
        MyRow("CK") = 0
        MyRow("C_Name") = ModulClass.TMsg.ออกก่อน & ModulClass.TMsg.พัก
        MyRow("Where") = " Beforce_TimeOut_Break <>0"
        ds_Table.Tables("TAM_ReportCase").Rows.Add(MyRow)
        '*****************************

        MyRow = ds_Table.Tables("TAM_ReportCase").NewRow()
        If Case_ = 103 Then
            MyRow("CK") = 1
        Else
            MyRow("CK") = 0
        End If
        MyRow("C_Name") = ModulClass.TMsg.ออกก่อน
        MyRow("Where") = "TAM_TimeDay.Beforce_TimeOut<>0"
        ' The early-leave row is the last fixed row that Case_ 103 pre-ticks. The remaining fixed
        ' rows stay unticked.
        ds_Table.Tables("TAM_ReportCase").Rows.Add(MyRow)
        '*****************************

        '*****************************
        MyRow = ds_Table.Tables("TAM_ReportCase").NewRow()
        MyRow("CK") = 0
        MyRow("C_Name") = ModulClass.TMsg.ไม่รูดเข้า
        MyRow("Where") = "TAM_TimeDay.ckNo_TimeIn=1 and TAM_TimeDay.ckNo_TimeOut=0"
        ' TypeProcess 229 adds TypeOT = 'N' to the missing-in row, and to the missing-out row
        ' further down, but to no other row.
        If LoginTime.TypeProcess = 229 Then MyRow("Where") = "TAM_TimeDay.ckNo_TimeIn=1 and TAM_TimeDay.ckNo_TimeOut=0  and TAM_TimeDay.TypeOT ='N' "
        ds_Table.Tables("TAM_ReportCase").Rows.Add(MyRow)
        '*****************************

        '*****************************
        MyRow = ds_Table.Tables("TAM_ReportCase").NewRow()
        MyRow("CK") = 0
        MyRow("C_Name") = ModulClass.TMsg.ไม่รูดออก & ModulClass.TMsg.พัก
        ' Missing break swipe counts only when at least one of the in or out flags is clear.
        MyRow("Where") = "TAM_TimeDay.ckNo_TimeBreakS=1  and( TAM_TimeDay.ckNo_TimeIn=0 or TAM_TimeDay.ckNo_TimeOut=0) "
        ds_Table.Tables("TAM_ReportCase").Rows.Add(MyRow)
        '*****************************

        '*****************************
        MyRow = ds_Table.Tables("TAM_ReportCase").NewRow()
        MyRow("CK") = 0
        MyRow("C_Name") = ModulClass.TMsg.ไม่รูดเข้า & ModulClass.TMsg.พัก
        MyRow("Where") = "   TAM_TimeDay.ckNo_TimeBreakE=1 and( TAM_TimeDay.ckNo_TimeIn=0 or TAM_TimeDay.ckNo_TimeOut=0)   "
        ds_Table.Tables("TAM_ReportCase").Rows.Add(MyRow)
        '*****************************

        '*****************************
        MyRow = ds_Table.Tables("TAM_ReportCase").NewRow()
        MyRow("CK") = 0
        MyRow("C_Name") = ModulClass.TMsg.ไม่รูดออก
        MyRow("Where") = "TAM_TimeDay.ckNo_TimeIn=0 and TAM_TimeDay.ckNo_TimeOut=1"
        If LoginTime.TypeProcess = 229 Then MyRow("Where") = "TAM_TimeDay.ckNo_TimeIn=0 and TAM_TimeDay.ckNo_TimeOut=1 and TAM_TimeDay.TypeOT ='N' "
        ds_Table.Tables("TAM_ReportCase").Rows.Add(MyRow)
        '*****************************

        MyRow = ds_Table.Tables("TAM_ReportCase").NewRow()
        MyRow("CK") = 0

        MyRow("C_Name") = ModulClass.TMsg.ไม่รูดเข้า & " / " & ModulClass.TMsg.มีเวลาออก
        ' These last two fixed rows test the TimeIn and TimeOut values for null rather than the
        ' ckNo flags. That brings the fixed rows to twelve.
        MyRow("Where") = "TAM_TimeDay.TimeIn is null and TAM_TimeDay.TimeOut is not Null  "
        ds_Table.Tables("TAM_ReportCase").Rows.Add(MyRow)
        '*****************************

        MyRow = ds_Table.Tables("TAM_ReportCase").NewRow()
        MyRow("CK") = 0

        MyRow("C_Name") = ModulClass.TMsg.มีเวลาเข้า & " / " & ModulClass.TMsg.ไม่รูดออก
        MyRow("Where") = "TAM_TimeDay.TimeIn is not null and TAM_TimeDay.TimeOut is  Null  "
        ds_Table.Tables("TAM_ReportCase").Rows.Add(MyRow)
        '*****************************

        If Case_ = 103 Then
            ' With Case_ 103, twenty ticked rows test LeaveD1 to LeaveD20, then twenty unticked
            ' rows test LeaveI1 to LeaveI20, each labelled LoginTime.Leave(i) plus a bracketed
            ' suffix. One ticked row for any OT hours follows. That gives 12 + 41 = 53 rows before
            ' the optional leave row below.
            For i = 1 To 20
                MyRow = ds_Table.Tables("TAM_ReportCase").NewRow()
                MyRow("CK") = 1
                MyRow("C_Name") = LoginTime.Leave(i) & "[หักเงิน]"
                ' For i = 7 the fragment is " (TAM_TimeDay.LeaveD7<>0) ". i is converted to text
                ' by the & operator.
                MyRow("Where") = " (TAM_TimeDay.LeaveD" & i & "<>0) "
                ds_Table.Tables("TAM_ReportCase").Rows.Add(MyRow)
            Next i
            For i = 1 To 20
                MyRow = ds_Table.Tables("TAM_ReportCase").NewRow()
                MyRow("CK") = 0
                MyRow("C_Name") = LoginTime.Leave(i) & "[ไม่หักเงิน]"
                MyRow("Where") = " (TAM_TimeDay.LeaveI" & i & "<>0) "
                ds_Table.Tables("TAM_ReportCase").Rows.Add(MyRow)
            Next i
            MyRow = ds_Table.Tables("TAM_ReportCase").NewRow()
            MyRow("CK") = 1
            MyRow("C_Name") = "ได้โอที"
            ' Matches any row whose five OT hour columns sum above zero. The columns are
            ' unqualified, as in the first fixed row.
            MyRow("Where") = "  (( OTH1 + OTH2+ OTH3+ OTH4+ OTH5 ) >0)  "
            ds_Table.Tables("TAM_ReportCase").Rows.Add(MyRow)
        Else

            ' For any other Case_, one unticked row per leave type matches either column. For i =
            ' 3 the fragment is " (TAM_TimeDay.LeaveI3<>0 or TAM_TimeDay.LeaveD3<>0) ", giving 12
            ' + 20 = 32 rows.
            For i = 1 To 20
                MyRow = ds_Table.Tables("TAM_ReportCase").NewRow()

                MyRow("CK") = 0
                MyRow("C_Name") = LoginTime.Leave(i)
                MyRow("Where") = " (TAM_TimeDay.LeaveI" & i & "<>0 or TAM_TimeDay.LeaveD" & i & "<>0) "

                ds_Table.Tables("TAM_ReportCase").Rows.Add(MyRow)

            Next i
        End If
        ' The twenty-first leave type is optional. Appending "" turns Nothing into an empty
        ' string, so an unset entry is skipped. The Try discards any exception from reading
        ' Leave(21), leaving the table without this row.
        Try
            If LoginTime.Leave(21) & "" <> "" Then
                MyRow = ds_Table.Tables("TAM_ReportCase").NewRow()

                MyRow("CK") = 0
                ' When added, this row is numbered 54 with Case_ 103 and 33 otherwise, and it is
                ' never pre-ticked.
                MyRow("C_Name") = LoginTime.Leave(21) & ""
                MyRow("Where") = " (TAM_TimeDay.LeaveI21<>0 or TAM_TimeDay.LeaveD21<>0) "

                ds_Table.Tables("TAM_ReportCase").Rows.Add(MyRow)
            End If
        Catch ex As Exception

        End Try
        Return ds_Table
    End Function
    ''' <summary>
    ''' Defines a PNM_EmpType table with CK, C_Name and Where columns, then fills it with employee
    ''' types from the database. The labels come from the English or Thai name column.
    ''' </summary>
    Public Function PNM_EmpType(ByVal ds_Table As DataSet, ByVal da_Table As Object) As DataSet

        Dim MyTable1 As DataTable
        Try
            ' On the first call the table is missing, and the Catch absorbs the failed Clear. On a
            ' later call Clear succeeds, but the Add below meets an existing table of the same
            ' name and throws DuplicateNameException outside any Try. This method therefore works
            ' once per DataSet.
            ds_Table.Tables("PNM_EmpType").Clear()

        Catch ex As Exception
        End Try

        MyTable1 = New DataTable
        MyTable1.TableName = "PNM_EmpType"
        MyTable1.Columns.Add(New DataColumn("CK", GetType(Boolean)))
        MyTable1.Columns.Add(New DataColumn("C_Name", GetType(String)))
        MyTable1.Columns.Add(New DataColumn("Where", GetType(String)))
        ds_Table.Tables.Add(MyTable1)

        ' Tests the unqualified Lang against "E", unlike the LoginTime.Lang = "T" test used
        ' elsewhere. Here any value other than "E" selects Thai names. The query aliases columns
        ' to C_Name and CK so they line up with the columns defined above, and every row starts
        ' with CK 0.
        If Lang = "E" Then
            sqlStr = "select  EmpTypeID,EmpTypeNameE  as C_Name,0 as CK  from PNM_EmpType"
        Else
            sqlStr = "select  EmpTypeID,EmpTypeNameT  as C_Name,0 as CK  from PNM_EmpType"
        End If


        da_Table.GetDataset(ds_Table, sqlStr, "PNM_EmpType")
        Return ds_Table
    End Function
    ''' <summary>
    ''' Adds a TAM_SeleShow table of eleven rows, each pairing a caption in P_Name with a
    ''' TAM_TimeDay column in P_Value. Captions and columns are matched by array position only.
    ''' </summary>
    Public Function TAM_SeleShow(ByVal ds_Table As DataSet) As DataSet
        Dim j As Integer
        Dim MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim Group_(), Group_SQL() As String
        Group_ = New String() {LoginTime.Name_Special1, LoginTime.Name_Special2, _
            LoginTime.Name_Special3, TMsg.ค่ากะ, TMsg.ค่าอาหาร, TMsg.ค่ากะโอที, _
            TMsg.ค่ากะเกินโอที, TMsg.ค่าอาหารโอที, TMsg.ค่าอาหารเกินโอที, TMsg.เงินพิเศษ, TMsg.ค่าควบกะ}

        ' Pairing is by index: Name_Special1 goes with Special2, Name_Special2 with Special3,
        ' Name_Special3 with Special4, and the last caption with Special1. The two arrays must be
        ' reordered together. Trailing spaces in some entries are kept in P_Value.
        Group_SQL = New String() {"TAM_TimeDay.Special2 ", "TAM_TimeDay.Special3 ", "TAM_TimeDay.Special4", _
                                  "TAM_TimeDay.Day_Wages", "TAM_TimeDay.Day_Food", "TAM_TimeDay.Day_WagesOT", _
                                  "TAM_TimeDay.Day_Wages_OverOT", "TAM_TimeDay.Day_FoodOT", "TAM_TimeDay.Day_Food_OverOT", _
                                  "TAM_TimeDay.Day_Special", "TAM_TimeDay.Special1"}
        MyTable1.TableName = "TAM_SeleShow"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        MyTable1.Columns.Add(New DataColumn("P_Value", GetType(String)))

        ds_Table.Tables.Add(MyTable1)
        Try
            ds_Table.Tables("TAM_SeleShow").Clear()

        Catch ex As Exception
        End Try
        ' The bound of 11 must equal both array lengths. IDs run 1 to 11 in array order.
        For j = 1 To 11
            MyRow = ds_Table.Tables("TAM_SeleShow").NewRow()
            MyRow("ID") = j
            MyRow("P_Name") = Group_(j - 1)
            MyRow("P_Value") = Group_SQL(j - 1)

            ds_Table.Tables("TAM_SeleShow").Rows.Add(MyRow)
        Next j
        Return ds_Table
    End Function
    ''' <summary>
    ''' Adds a TAM_SeleClass table of ten rows with IDs 0 to 9. Each row pairs a grouping caption
    ''' with a SELECT that returns ID and NName columns for that grouping. LoginTime.Lang "T" picks
    ''' the queries that read Thai name columns; any other value picks the English ones.
    ''' </summary>
    Public Function TAM_SeleClass(ByVal ds_Table As DataSet) As DataSet
        Dim i As Integer
        Dim MyTable1 As New DataTable
        Dim MyRow As DataRow
        Dim Y_Arr(), Z_Arr() As String
        Dim L_Group() As String = New String() {"-", LoginTime.L_Cmb1, LoginTime.L_Cmb2, _
        LoginTime.L_Cmb3, LoginTime.L_Cmb4, LoginTime.L_Cmb5, LoginTime.L_Cmb6, TMsg.ประเภทพนักงาน, TMsg.ระดับพนักงาน, TMsg.ตำแหน่ง}

        ' Index 0 pairs the "-" caption with an empty string, so the row with ID 0 carries no
        ' query. Indexes 1 to 9 follow L_Group's order.
        Dim P_Cmb() As String = New String() {"", "SELECT  PNM_Cmb1.Cmb1ID as ID, PNM_Cmb1.Cmb1NameT AS NName FROM  PNM_Cmb1", _
        "SELECT  PNM_Cmb2.Cmb2ID as ID, PNM_Cmb2.Cmb2NameT AS NName FROM  PNM_Cmb2", _
        "SELECT  PNM_Cmb3.Cmb3ID as ID, PNM_Cmb3.Cmb3NameT AS NName FROM  PNM_Cmb3", _
        "SELECT  PNM_Cmb4.Cmb4ID as ID, PNM_Cmb4.Cmb4NameT AS NName FROM  PNM_Cmb4", _
    "SELECT  PNM_Cmb5.Cmb5ID as ID, PNM_Cmb5.Cmb5NameT AS NName FROM  PNM_Cmb5", _
        "SELECT  PNM_Cmb6.Cmb6ID as ID, PNM_Cmb6.Cmb6NameT AS NName FROM  PNM_Cmb6", _
        "SELECT     PNM_EmpType.EmpTypeID as ID,  PNM_EmpType.EmpTypeNameT as NName  FROM  PNM_EmpType", _
        "SELECT  PNM_Level.LevelID as ID, PNM_Level.LevelT as NName  FROM  PNM_Level ", _
    "SELECT    PNM_Position.PositionID as ID, PNM_Position.PositionNameT as NName  FROM  PNM_Position "}
        Y_Arr = P_Cmb

        Dim P_CmbE() As String = New String() {"", "SELECT  PNM_Cmb1.Cmb1ID as ID, PNM_Cmb1.Cmb1NameE AS NName FROM  PNM_Cmb1", _
        "SELECT  PNM_Cmb2.Cmb2ID as ID, PNM_Cmb2.Cmb2NameE AS NName FROM  PNM_Cmb2", _
        "SELECT  PNM_Cmb3.Cmb3ID as ID, PNM_Cmb3.Cmb3NameE AS NName FROM  PNM_Cmb3", _
        "SELECT  PNM_Cmb4.Cmb4ID as ID, PNM_Cmb4.Cmb4NameE AS NName FROM  PNM_Cmb4", _
    "SELECT  PNM_Cmb5.Cmb5ID as ID, PNM_Cmb5.Cmb5NameE AS NName FROM  PNM_Cmb5", _
        "SELECT  PNM_Cmb6.Cmb6ID as ID, PNM_Cmb6.Cmb6NameE AS NName FROM  PNM_Cmb6", _
        "SELECT     PNM_EmpType.EmpTypeID as ID,  PNM_EmpType.EmpTypeNameE as NName  FROM  PNM_EmpType", _
        "SELECT  PNM_Level.LevelID as ID, PNM_Level.LevelE as NName  FROM  PNM_Level ", _
    "SELECT    PNM_Position.PositionID as ID, PNM_Position.PositionNameE as NName  FROM  PNM_Position "}
        Z_Arr = P_CmbE
        MyTable1.TableName = "TAM_SeleClass"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        MyTable1.Columns.Add(New DataColumn("P_Value", GetType(String)))
        ds_Table.Tables.Add(MyTable1)
        Try
            ds_Table.Tables("TAM_SeleClass").Clear()

        Catch ex As Exception
        End Try
        ' IDs start at 0 here, unlike most builders in this class, so a row's ID equals its array
        ' index.
        For i = 0 To 9
            MyRow = ds_Table.Tables("TAM_SeleClass").NewRow()
            MyRow("ID") = i
            MyRow("P_Name") = L_Group(i)
            If LoginTime.Lang = "T" Then
                MyRow("P_Value") = Y_Arr(i)
            Else
                MyRow("P_Value") = Z_Arr(i)

            End If
            ds_Table.Tables("TAM_SeleClass").Rows.Add(MyRow)
        Next i

        Return ds_Table
    End Function
    ''' <summary>
    ''' Builds a two-row table named "ckSummer" with IDs 1 and 2. ckSummer uses the same table name,
    ''' so only one of the two can add its table to a given DataSet. Both language arrays hold the
    ''' same strings, so Lang does not change the labels.
    ''' </summary>
    Public Function ckSummerDalvato(ByVal ds_Table As DataSet) As DataSet
        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr() As String
        Dim Name_T() As String = New String() {"ปกติ", "คำนวนเป็นเดือน"}
        Dim Name_E() As String = New String() {"ปกติ", "คำนวนเป็นเดือน"}
        If LoginTime.Lang = "T" Then
            X_Arr = Name_T
        Else
            X_Arr = Name_E
        End If

        MyTable1.TableName = "ckSummer"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ds_Table.Tables.Add(MyTable1)

        Try
            ds_Table.Tables("ckSummer").Clear()

        Catch
        End Try

        For i = 0 To 1

            MyRow = ds_Table.Tables("ckSummer").NewRow()
            MyRow("ID") = i + 1
            MyRow("P_Name") = X_Arr(i)


            ds_Table.Tables("ckSummer").Rows.Add(MyRow)

        Next

        Return ds_Table
    End Function
    ''' <summary>
    ''' Also builds "ckSummer" with IDs 1 and 2. The two arrays differ only by a trailing space at
    ''' the end of the Thai array's second string.
    ''' </summary>
    Public Function ckSummer(ByVal ds_Table As DataSet) As DataSet
        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr() As String
        Dim Name_T() As String = New String() {"ไม่มีสูตร", "อายุงาน - 1 = x  วัน "}
        Dim Name_E() As String = New String() {"ไม่มีสูตร", "อายุงาน - 1 = x  วัน"}
        If LoginTime.Lang = "T" Then
            X_Arr = Name_T
        Else
            X_Arr = Name_E
        End If

        MyTable1.TableName = "ckSummer"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ds_Table.Tables.Add(MyTable1)

        Try
            ds_Table.Tables("ckSummer").Clear()

        Catch
        End Try

        For i = 0 To 1

            MyRow = ds_Table.Tables("ckSummer").NewRow()
            MyRow("ID") = i + 1
            MyRow("P_Name") = X_Arr(i)


            ds_Table.Tables("ckSummer").Rows.Add(MyRow)

        Next

        Return ds_Table
    End Function
    ''' <summary>
    ''' Adds a TypeSP table of three payment choices with IDs 1 to 3. Both language arrays hold the
    ''' same strings.
    ''' </summary>
    Public Function TypeSP(ByVal ds_Table As DataSet) As DataSet
        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr() As String
        Dim Name_T() As String = New String() {"จ่ายเงินเต็มวัน", "จ่ายเงินครึ่ง", "ไม่จ่ายเงิน"}
        Dim Name_E() As String = New String() {"จ่ายเงินเต็มวัน", "จ่ายเงินครึ่ง", "ไม่จ่ายเงิน"}
        If LoginTime.Lang = "T" Then
            X_Arr = Name_T
        Else
            X_Arr = Name_E
        End If

        MyTable1.TableName = "TypeSP"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ds_Table.Tables.Add(MyTable1)

        Try
            ds_Table.Tables("TypeSP").Clear()

        Catch
        End Try

        For i = 0 To 2
            MyRow = ds_Table.Tables("TypeSP").NewRow()
            MyRow("ID") = i + 1
            MyRow("P_Name") = X_Arr(i)

            ds_Table.Tables("TypeSP").Rows.Add(MyRow)
        Next

        Return ds_Table
    End Function
    ''' <summary>
    ''' Adds a two-row TAM_TimeShift table keyed by a Boolean ID. The first label, ending in 2, is
    ''' stored under False, and the second, ending in 1, under True.
    ''' </summary>
    Public Function TAM_TimeShift(ByVal ds_Table As DataSet) As DataSet
        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr() As String
        Dim Name_T() As String = New String() {"กะ/เวร 2", "กะ/เวร 1"}
        Dim Name_E() As String = New String() {"กะ/เวร 2", "กะ/เวร 1"}
        If LoginTime.Lang = "T" Then
            X_Arr = Name_T
        Else
            X_Arr = Name_E
        End If

        MyTable1.TableName = "TAM_TimeShift"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Boolean)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ds_Table.Tables.Add(MyTable1)

        Try
            ds_Table.Tables("TAM_TimeShift").Clear()

        Catch
        End Try

        For i = 0 To 1
            MyRow = ds_Table.Tables("TAM_TimeShift").NewRow()
            MyRow("ID") = i
            MyRow("P_Name") = X_Arr(i)

            ds_Table.Tables("TAM_TimeShift").Rows.Add(MyRow)
        Next

        Return ds_Table
    End Function

    ''' <summary>
    ''' Adds a TAM_ShowGraphData table of 24 rows: three fixed captions, then LoginTime.Leave(1) to
    ''' Leave(21). IDs run 1 to 24, so for leave rows the ID equals the leave number plus 3. For
    ''' example, ID 4 is leave type 1.
    ''' </summary>
    Public Function TAM_ShowGraphData(ByVal ds_Table As DataSet) As DataSet
        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr() As String
        ' Leave(21) is read here without a Try, unlike in TAM_ReportCase. LoginTime.Leave must
        ' accept index 21 for this method to finish.
        Dim Name_T() As String = New String() {"สาย", "ออกก่อน", "โอที", LoginTime.Leave(1), LoginTime.Leave(2), LoginTime.Leave(3), _
                                  LoginTime.Leave(4), LoginTime.Leave(5), LoginTime.Leave(6), LoginTime.Leave(7), _
                                  LoginTime.Leave(8), LoginTime.Leave(9), LoginTime.Leave(10), LoginTime.Leave(11), LoginTime.Leave(12), _
                                  LoginTime.Leave(13), LoginTime.Leave(14), LoginTime.Leave(15), LoginTime.Leave(16), LoginTime.Leave(17), _
                                  LoginTime.Leave(18), LoginTime.Leave(19), LoginTime.Leave(20), LoginTime.Leave(21)}
        Dim Name_E() As String = New String() {"สาย", "ออกก่อน", "โอที", LoginTime.Leave(1), LoginTime.Leave(2), LoginTime.Leave(3), _
                                  LoginTime.Leave(4), LoginTime.Leave(5), LoginTime.Leave(6), LoginTime.Leave(7), _
                                  LoginTime.Leave(8), LoginTime.Leave(9), LoginTime.Leave(10), LoginTime.Leave(11), LoginTime.Leave(12), _
                                  LoginTime.Leave(13), LoginTime.Leave(14), LoginTime.Leave(15), LoginTime.Leave(16), LoginTime.Leave(17), _
                                  LoginTime.Leave(18), LoginTime.Leave(19), LoginTime.Leave(20), LoginTime.Leave(21)}
        If LoginTime.Lang = "T" Then
            X_Arr = Name_T
        Else
            X_Arr = Name_E
        End If

        MyTable1.TableName = "TAM_ShowGraphData"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("Name_", GetType(String)))
        ds_Table.Tables.Add(MyTable1)

        Try
            ds_Table.Tables("TAM_ShowGraphData").Clear()

        Catch
        End Try

        ' The loop bound comes from the array's Length. Adding a caption to both arrays adds a row
        ' with the next ID.
        For i = 1 To X_Arr.Length
            MyRow = ds_Table.Tables("TAM_ShowGraphData").NewRow()

            MyRow("ID") = i
            MyRow("Name_") = X_Arr(i - 1)

            ds_Table.Tables("TAM_ShowGraphData").Rows.Add(MyRow)
        Next

        Return ds_Table
    End Function
    ''' <summary>
    ''' Adds a TAM_displayGraph table of seven chart-style names with IDs 1 to 7. Both language
    ''' arrays are identical.
    ''' </summary>
    Public Function TAM_displayGraph(ByVal ds_Table As DataSet) As DataSet
        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr() As String
        Dim Name_T() As String = New String() {"Bar Vert Bottom", "Pie", "Bar Vert Top", "Bar Horiz Left", "Bar Horiz Right", "Line Horizontal", "Line Vertical"}
        Dim Name_E() As String = New String() {"Bar Vert Bottom", "Pie", "Bar Vert Top", "Bar Horiz Left", "Bar Horiz Right", "Line Horizontal", "Line Vertical"}
        If LoginTime.Lang = "T" Then
            X_Arr = Name_T
        Else
            X_Arr = Name_E
        End If

        MyTable1.TableName = "TAM_displayGraph"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("Name_", GetType(String)))
        ds_Table.Tables.Add(MyTable1)

        Try
            ds_Table.Tables("TAM_displayGraph").Clear()

        Catch
        End Try

        For i = 1 To X_Arr.Length
            MyRow = ds_Table.Tables("TAM_displayGraph").NewRow()
            MyRow("ID") = i
            MyRow("Name_") = X_Arr(i - 1)

            ds_Table.Tables("TAM_displayGraph").Rows.Add(MyRow)
        Next

        Return ds_Table
    End Function
    ''' <summary>
    ''' Adds an AN123_OT table of nine approval states keyed by a one-character String ID, with the
    ''' rows written out one at a time in label order.
    ''' </summary>
    Public Function AN123_OT(ByVal ds_Table As DataSet) As DataSet

        Dim Ret As Integer
        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr(), Y_Arr() As String
        Dim P_T() As String = New String() {"อนุมัติ", "ไม่อนุมัติ", "รอผู้อนุมัติ คนที่ 1", "รอผู้อนุมัติ คนที่ 2", "รอผู้อนุมัติ คนที่ 3", "รอฝ่ายบุคคล", "รอผู้อนุมัติ คนที่ 4", "รอผู้อนุมัติ คนที่ 5", "รอผู้อนุมัติ คนที่ 6"}
        Dim P_E() As String = New String() {"Approve", "Not Approve", "Wait no.1", "Wait no.2", "Wait no.3", "Wait HR", "Wait no.4", "Wait no.5", "Wait no.6"}

        If LoginTime.Lang = "T" Then
            X_Arr = P_T
        Else
            X_Arr = P_E
        End If

        MyTable1.TableName = "AN123_OT"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(String)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ds_Table.Tables.Add(MyTable1)
        Try
            ds_Table.Tables("AN123_OT").Clear()

        Catch ex As Exception
        End Try
        ' Rows take codes A, N, 1, 2, 3, P, 4, 5, 6, using labels 0 to 8 in turn. "P" pairs with
        ' the wait-for-HR label and sits between the third and fourth approver. The codes A and P
        ' match the labels that Approve_TypeOT gives them.
        MyRow = ds_Table.Tables("AN123_OT").NewRow()

        MyRow("ID") = "A"
        MyRow("P_Name") = X_Arr(0)
        ds_Table.Tables("AN123_OT").Rows.Add(MyRow)

        ' Each block fixes its X_Arr index by hand. Inserting a label shifts every later index,
        ' and each block must be renumbered to match.
        MyRow = ds_Table.Tables("AN123_OT").NewRow()

        MyRow("ID") = "N"
        MyRow("P_Name") = X_Arr(1)
        ds_Table.Tables("AN123_OT").Rows.Add(MyRow)

        MyRow = ds_Table.Tables("AN123_OT").NewRow()

        MyRow("ID") = "1"
        MyRow("P_Name") = X_Arr(2)
        ds_Table.Tables("AN123_OT").Rows.Add(MyRow)

        MyRow = ds_Table.Tables("AN123_OT").NewRow()

        MyRow("ID") = "2"
        MyRow("P_Name") = X_Arr(3)
        ds_Table.Tables("AN123_OT").Rows.Add(MyRow)

        MyRow = ds_Table.Tables("AN123_OT").NewRow()

        MyRow("ID") = "3"
        MyRow("P_Name") = X_Arr(4)
        ds_Table.Tables("AN123_OT").Rows.Add(MyRow)

        MyRow = ds_Table.Tables("AN123_OT").NewRow()

        MyRow("ID") = "P"
        MyRow("P_Name") = X_Arr(5)
        ds_Table.Tables("AN123_OT").Rows.Add(MyRow)

        MyRow = ds_Table.Tables("AN123_OT").NewRow()

        MyRow("ID") = "4"
        MyRow("P_Name") = X_Arr(6)
        ds_Table.Tables("AN123_OT").Rows.Add(MyRow)

        MyRow = ds_Table.Tables("AN123_OT").NewRow()

        MyRow("ID") = "5"
        MyRow("P_Name") = X_Arr(7)
        ds_Table.Tables("AN123_OT").Rows.Add(MyRow)

        MyRow = ds_Table.Tables("AN123_OT").NewRow()

        MyRow("ID") = "6"
        MyRow("P_Name") = X_Arr(8)
        ds_Table.Tables("AN123_OT").Rows.Add(MyRow)


        Return ds_Table
    End Function
    ''' <summary>
    ''' Adds a TAM_DorraVel table with columns named Cmb2Id and Cmb2NameT instead of ID and P_Name.
    ''' It has IDs 0 to 3 and Thai labels only.
    ''' </summary>
    Public Function TAM_DorraVel(ByVal ds_Table As DataSet) As DataSet

        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr() As String
        ' Each label joins two yes/no choices. The first choice adds 1 and the second adds 2, so
        ' ID 0 is neither, 1 is the first only, 2 is the second only and 3 is both.
        Dim i_name() As String = {"ไม่ขึ้นรถ  / ไม่จัดอาหาร", "ขึ้นรถ  / ไม่จัดอาหาร", "ไม่ขึ้นรถ  / จัดอาหาร", "ขึ้นรถ  / จัดอาหาร"}

        MyTable1.TableName = "TAM_DorraVel"
        MyTable1.Columns.Add(New DataColumn("Cmb2Id", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("Cmb2NameT", GetType(String)))
        ds_Table.Tables.Add(MyTable1)
        Try
            ds_Table.Tables("TAM_DorraVel").Clear()

        Catch ex As Exception
        End Try
        For i = 0 To 3

            MyRow = ds_Table.Tables("TAM_DorraVel").NewRow()

            MyRow("Cmb2Id") = i
            MyRow("Cmb2NameT") = i_name(i)
            ds_Table.Tables("TAM_DorraVel").Rows.Add(MyRow)

        Next i

        Return ds_Table
    End Function
    ''' <summary>
    ''' Builds a two-row Thai-only shift list under the table name "DayorNight", with IDs 1 and 2.
    ''' DayorNight builds a three-row table under the same name, so the two exclude each other on
    ''' one DataSet. The last shift label gets ID 2 here but ID 3 there.
    ''' </summary>
    Public Function Day_Night(ByVal ds_Table As DataSet) As DataSet
        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr() As String
        Dim P_T() As String = New String() {"กะเช้า", "กะดึก"}

        X_Arr = P_T


        MyTable1.TableName = "DayorNight"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ds_Table.Tables.Add(MyTable1)

        Try
            ds_Table.Tables("DayorNight").Clear()

        Catch ex As Exception
        End Try
        For i = 1 To 2
            MyRow = ds_Table.Tables("DayorNight").NewRow()

            MyRow("ID") = i
            MyRow("P_Name") = X_Arr(i - 1)


            ds_Table.Tables("DayorNight").Rows.Add(MyRow)
        Next i

        Return ds_Table
    End Function

    ''' <summary>
    ''' Builds the three-shift version of "DayorNight", with IDs 1 to 3 in the order of P_T.
    ''' </summary>
    Public Function DayorNight(ByVal ds_Table As DataSet) As DataSet
        Dim MyTable, MyRow As DataRow
        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr() As String
        Dim P_T() As String = New String() {"กะเช้า", "กะบ่าย", "กะดึก"}
        X_Arr = P_T


        MyTable1.TableName = "DayorNight"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ds_Table.Tables.Add(MyTable1)

        Try
            ds_Table.Tables("DayorNight").Clear()

        Catch ex As Exception
        End Try
        For i = 1 To 3
            MyRow = ds_Table.Tables("DayorNight").NewRow()

            MyRow("ID") = i
            MyRow("P_Name") = X_Arr(i - 1)


            ds_Table.Tables("DayorNight").Rows.Add(MyRow)
        Next i

        Return ds_Table
    End Function
    ''' <summary>
    ''' Adds a LockOTWeek table of seven week spans, each named by its first and last day. ID i
    ''' starts on the i-th weekday counting Monday as 1, so ID 3 is "Wednesday-Tuesday".
    ''' </summary>
    Public Function LockOTWeek(ByVal ds_Table As DataSet) As DataSet

        Dim MyTable, MyRow As DataRow

        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr(), Y_Arr() As String
        Dim D_T() As String = New String() {"จันทร์-อาทิตย์", "อังคาร-จันทร์", "พุธ-อังคาร", "พฤหัสบดี-พุธ", "ศุกร์-พฤหัสบดี", "เสาร์-ศุกร์", "อาทิตย์-เสาร์"}
        Dim D_E() As String = New String() {"Monday-Sunday", "Tuesday-Monday", "Wednesday-Tuesday", "Thursday-Wednesday", "Friday-Thursday", "Saturday-Friday", "Sunday-Saturday"}

        If LoginTime.Lang = "T" Then
            X_Arr = D_T
        Else
            X_Arr = D_E

        End If

        MyTable1.TableName = "LockOTWeek"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Integer)))
        MyTable1.Columns.Add(New DataColumn("M_Name", GetType(String)))
        ds_Table.Tables.Add(MyTable1)
        Try
            ds_Table.Tables("LockOTWeek").Clear()

        Catch ex As Exception
        End Try
        ' The bound of 7 matches both arrays. ID i reads entry i - 1.
        For i = 1 To 7
            MyRow = ds_Table.Tables("LockOTWeek").NewRow()

            MyRow("ID") = i
            MyRow("M_Name") = X_Arr(i - 1)

            ds_Table.Tables("LockOTWeek").Rows.Add(MyRow)
        Next i

        Return ds_Table
    End Function
    ''' <summary>
    ''' Adds a Type_Incom table of two rows with a Boolean ID and Thai labels only. The first label
    ''' is stored under False and the second under True.
    ''' </summary>
    Public Function Type_Incom(ByVal ds_Table As DataSet) As DataSet

        Dim MyTable, MyRow As DataRow

        Dim MyTable1 As New DataTable
        Dim i As Integer
        Dim X_Arr() As String
        Dim D_T() As String = New String() {"ในประเทศ", "ต่างประเทศ"}

        X_Arr = D_T

        MyTable1.TableName = "Type_Incom"
        MyTable1.Columns.Add(New DataColumn("ID", GetType(Boolean)))
        MyTable1.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ds_Table.Tables.Add(MyTable1)
        Try
            ds_Table.Tables("Type_Incom").Clear()

        Catch ex As Exception
        End Try
        MyRow = ds_Table.Tables("Type_Incom").NewRow()

        ' The literals 0 and 1 are converted to False and True when assigned to the Boolean
        ' column.
        MyRow("ID") = 0
        MyRow("P_Name") = X_Arr(0)

        ds_Table.Tables("Type_Incom").Rows.Add(MyRow)
        MyRow = ds_Table.Tables("Type_Incom").NewRow()

        MyRow("ID") = 1
        MyRow("P_Name") = X_Arr(1)

        ds_Table.Tables("Type_Incom").Rows.Add(MyRow)
        Return ds_Table
    End Function
End Class
