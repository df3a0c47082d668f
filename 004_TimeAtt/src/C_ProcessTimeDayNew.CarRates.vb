' Loads the current person's three car names and rates into shared fields, resetting them first so
' a person without a Tmp_CarRATE row keeps empty names and zero rates.
Option Compare Text

Partial Public Class C_ProcessTimeDayNew

	Sub ckLoadCar()
		Car_1 = ""
		Car_1Rate = 0.0
		Car_2 = ""
		Car_2Rate = 0.0
		Car_3 = ""
		Car_3Rate = 0.0

		' Any error from clearing the table, such as the table not existing yet, is ignored.
		Try
			ds_Table.Tables("Tmp_CarRATE").Clear()
		Catch ex As Exception
		End Try
		sqlStr = "SELECT  * from   Tmp_CarRATE  Where  PersonID =" & TmpPersonID
		da_Table.GetDataset(ds_Table, sqlStr, "Tmp_CarRATE", False)
		If (ds_Table.Tables("Tmp_CarRATE").Rows.Count > 0) Then
			' Only the first matching row is read, and any further rows are ignored.
			Car_1 = ds_Table.Tables("Tmp_CarRATE").Rows(0)("Car_1") & ""
			Car_2 = ds_Table.Tables("Tmp_CarRATE").Rows(0)("Car_2") & ""
			Car_3 = ds_Table.Tables("Tmp_CarRATE").Rows(0)("Car_3") & ""
			Car_1Rate = Val(ds_Table.Tables("Tmp_CarRATE").Rows(0)("Car_1Rate") & "")
			Car_2Rate = Val(ds_Table.Tables("Tmp_CarRATE").Rows(0)("Car_2Rate") & "")
			Car_3Rate = Val(ds_Table.Tables("Tmp_CarRATE").Rows(0)("Car_3Rate") & "")
		End If
	End Sub

End Class
