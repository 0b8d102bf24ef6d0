' Looks up item and serial-number storage data in SQL Server and reports, through the caller's
' SearchResult, whether a storage location still has to be set up. ItemIndicator runs up to three
' queries in a fixed order, counts their rows down against SearchParams.LocationRequired, and
' stops with a status code at the first query that uses up the remaining count. ItemSRCI reports
' non-serialized items with its own status codes. SearchLocationBySerialNo is a standalone shared
' lookup that returns its own DataSet, and ClsAlreadyStoredTable builds an empty table layout for
' callers. Each database routine opens the DBsetting connection on entry and closes it before
' returning normally.
Imports System.Data.SqlClient

Partial Public Class clsIN

   ''' <summary>
   ''' Adds up to three result tables to sr.ReturnDataSet and lowers sp.LocationRequired by their
   ''' row counts, so the caller sees both the rows found and how many locations are still
   ''' outstanding.
   ''' </summary>
   Private Sub ItemIndicator(ByRef sp As SearchParams, ByRef sr As SearchResult, ByRef ds As DataSet, ByRef dbset As DBsetting)
      dbset.OpenDB()
      Dim tmpds As New DataSet
      Dim sqlDA As New SqlDataAdapter
      sqlDA.SelectCommand = New SqlCommand
      sqlDA.SelectCommand.CommandType = CommandType.Text
      sqlDA.SelectCommand.Connection = dbset.DBConnection
      ' These parameters are added once to the shared SelectCommand and reused by all three
      ' queries below; only CommandText changes between fills.
      sqlDA.SelectCommand.Parameters.AddWithValue("@ItemCode", If(sp.ItemCode, ""))
      ' The UOM is upper-cased before comparison, and ItemUOM must not be Nothing because ToUpper
      ' is called on it.
      sqlDA.SelectCommand.Parameters.AddWithValue("@ItemUOM", sp.ItemUOM.ToUpper())
      sqlDA.SelectCommand.Parameters.AddWithValue("@CompanyID", If(CStr(sp.CompanyID), ""))
      Dim sSQL As String = "" & _
         "SELECT DISTINCT ItemCode, BarCode, LotNo " & _
         "FROM tblOI_TR OI LEFT OUTER JOIN tblOI_det_loc2 Loc2 ON (OI.OI_ID = Loc2.OI_ID AND OI.compid = Loc2.compid) " & _
         "LEFT OUTER JOIN tblbins bin ON (Loc2.Location = bin.BinNum AND Loc2.compid = bin.compid)" & _
         "WHERE ItemCode = @ItemCode " & _
         "AND ISNULL(strUOM, '') = @ItemUOM AND ISNULL(OI.Posted, 0) <> -1 " & _
         "AND OI.COMPID = @CompanyID "

      sqlDA.SelectCommand.CommandText = sSQL
      sqlDA.Fill(tmpds, "tvp1")

      If tmpds.Tables.Count > 0 Then
         If tmpds.Tables("tvp1").Rows.Count > 0 Then
            ' For example, with LocationRequired = 3 and 2 rows, 3 - 2 = 1 is above zero, so the
            ' search continues; with 3 rows, 3 - 3 = 0 ends it here with code 4. A
            ' LocationRequired already at zero or below ends at the first query that returns any
            ' row.
            If sp.LocationRequired - tmpds.Tables("tvp1").Rows.Count <= 0 Then
               ' The table is copied because a DataTable can belong to only one DataSet at a time.
               sr.ReturnDataSet.Tables.Add(tmpds.Tables("tvp1").Copy())
               sp.LocationRequired = 0
               sr.ReturnStatusCode = 4
               sr.ReturnStatusMsg = "Please set-up the storage location for this item."
               dbset.CloseDB()
               Exit Sub
            End If
         End If
      End If

      sSQL = Nothing

      If tmpds.Tables.Count > 0 Then
         If tmpds.Tables(0).Rows.Count > 0 Then
            ' Not exhausted yet, so the remaining count is carried into the next query. For
            ' example, 3 - 2 leaves 1 for tvp2.
            sp.LocationRequired -= tmpds.Tables("tvp1").Rows.Count
            sr.ReturnDataSet.Tables.Add(tmpds.Tables("tvp1").Copy())
         End If
      End If

      ' A fresh DataSet makes the next fill's table the only one, so Tables(0) and Tables("tvp2")
      ' refer to the same table.
      tmpds = New DataSet()

      sSQL = "" & _
            "SELECT DISTINCT ItemCode, BarCode, ExpiryDate, LotNo " & _
            "FROM tblOI_TR OI LEFT OUTER JOIN tblOI_det_loc2 Loc2  ON OI.OI_ID = Loc2.OI_ID  AND OI.compid = Loc2.compid  " & _
            "LEFT OUTER JOIN tblbins Bin ON Loc2.Location = Bin.BinNUm AND Loc2.compid = Bin.compid " & _
            "WHERE ItemCode = @ItemCode " & _
            "AND strUOM = @ItemUOM AND ISNULL(LotNo, '') = '' " & _
            "AND OI_ID NOT IN(SELECT DISTINCT OI_ID FROM tblCC_tr WHERE ItemCode = @ItemCode)" & _
            "AND ISNULL(OI.Posted, 0) <> -1 " & _
            "AND OI.COMPID = @CompanyID"

      sqlDA.SelectCommand.CommandText = sSQL
      sqlDA.Fill(tmpds, "tvp2")

      If tmpds.Tables.Count > 0 Then
         If tmpds.Tables("tvp2").Rows.Count > 0 Then
            ' Same countdown as for tvp1. For example, 1 remaining and 1 row gives 1 - 1 = 0, so
            ' the search ends here with code 5.
            If sp.LocationRequired - tmpds.Tables("tvp2").Rows.Count <= 0 Then
               sr.ReturnDataSet.Tables.Add(tmpds.Tables("tvp2").Copy())
               sp.LocationRequired = 0
               sr.ReturnStatusCode = 5
               sr.ReturnStatusMsg = "Please set-up the storage location for this item."
               dbset.CloseDB()
               Exit Sub
            End If
         End If
      End If

      sSQL = Nothing

      If tmpds.Tables.Count > 0 Then
         If tmpds.Tables(0).Rows.Count > 0 Then
            sp.LocationRequired -= tmpds.Tables("tvp2").Rows.Count
            sr.ReturnDataSet.Tables.Add(tmpds.Tables("tvp2").Copy())
         End If
      End If

      tmpds = New DataSet()

      sSQL = "" & _
            "SELECT DISTINCT ItemCode, BarCode, LotNo, ExpiryDate " & _
            "FROM tblOI_TR OI LEFT OUTER JOIN tblOI_det_loc2 Loc2 ON OI.OI_ID = Loc2.OI_ID AND OI.compid = Loc2.compid  " & _
            "LEFT OUTER JOIN tblbins Bin ON Loc2.Location = Bin.BinNum AND Loc2.compid = Bin.compid " & _
            "WHERE ItemCode = @ItemCode " & _
            "AND ISNULL(strUOM, '') = @ItemUOM AND '" & "" & "' <> '' " & _
            "AND ISNULL(OI.Posted, 0) <> -1 " & _
            "AND OI.COMPID = @CompanyID"

      sqlDA.SelectCommand.CommandText = sSQL
      sqlDA.Fill(tmpds, "tvp3")

      If tmpds.Tables.Count > 0 Then
         If tmpds.Tables("tvp3").Rows.Count > 0 Then
            If sp.LocationRequired - tmpds.Tables("tvp3").Rows.Count <= 0 Then
               sr.ReturnDataSet.Tables.Add(tmpds.Tables("tvp3").Copy())
               sp.LocationRequired = 0
               ' Code 6 marks that the count ran out on the third query; codes 4 and 5 mark the
               ' first and second.
               sr.ReturnStatusCode = 6
               sr.ReturnStatusMsg = "Please set storage location for this item."
               dbset.CloseDB()
               Exit Sub
            End If
         End If
      End If

      If tmpds.Tables.Count > 0 Then
         If tmpds.Tables(0).Rows.Count > 0 Then
            sp.LocationRequired -= tmpds.Tables("tvp3").Rows.Count
            sr.ReturnDataSet.Tables.Add(tmpds.Tables("tvp3").Copy())
         End If
      End If

      sSQL = Nothing
      tmpds = New DataSet()
      ' Reached only when no query used up the count, so sr.ReturnDataSet may hold zero to three
      ' new tables and no status code is set here.
      dbset.CloseDB()
   End Sub

   ''' <summary>
   ''' Returns an empty DataSet when the serial number has no bin record; otherwise it returns
   ''' tables "tvp" and "tvpUom".
   ''' </summary>
   Shared Function SearchLocationBySerialNo(ByVal SerialNo As String, ByVal dbset As DBsetting) As DataSet
      dbset.OpenDB()
      Dim ds As New DataSet
      Dim sqlDA As New SqlDataAdapter
      Dim sqlCmd As New SqlCommand
      Dim sqlRd As SqlDataReader
      sqlCmd.CommandType = CommandType.Text
      sqlCmd.Connection = dbset.DBConnection
      sqlCmd.Parameters.AddWithValue("@SerialNo", SerialNo)

      sqlCmd.CommandText = "" & _
      "SELECT OI.Location, BinDesc  FROM tblBins_SN OI, TblBins B  " & _
      "WHERE OI.Location=B.BinNum and  SerialNumber = @SerialNo and OI.COMPID = B.COMPID "

      sqlRd = sqlCmd.ExecuteReader
      sqlRd.Read()

      ' HasRows reflects whether the query produced rows, whatever the preceding Read returned.
      If sqlRd.HasRows Then
         ' The reader is closed first because the adapter runs the next command on the same open
         ' connection.
         sqlRd.Close()
         ' Reusing sqlCmd carries the @SerialNo parameter over to both adapter queries.
         sqlDA.SelectCommand = sqlCmd
         sqlDA.SelectCommand.CommandText = _
          "SELECT * FROM (SELECT DISTINCT DocNo, tblOI_TR.OI_ID,ItemCode, SerialNo FROM tblOI_TR, tblOI_Det_SN WHERE tblOI_TR.OI_ID = tblOI_DEt_SN.OI_ID" & _
          " AND SerialNo = @SerialNo) AS tblA LEFT JOIN " & _
          "(SELECT DISTINCT OI_ID,Location,strUOM from tblBins_SN" & _
          " )AS tblB ON tblA.OI_ID = tblB.OI_ID AND tblA.ItemCode = tblB.location AND ISNULL(strUOM,'') <>''" & _
          " AND tblA.OI_ID IS NOT NULL"
         sqlDA.Fill(ds, "tvp")

         ' Collects the UOM codes of every company that holds a bin record for this serial,
         ' excluding rows whose Posted value is -1.
         sqlDA.SelectCommand.CommandText = "" & _
            "SELECT DISTINCT UomCode FROM tblmas_Uom3 WHERE compid IN(SELECT COMPID FROM tblbins_Sn WHERE " & _
            "SerialNumber = @SerialNo) AND ISNULL(POSted, 0) <> -1"

         sqlDA.Fill(ds, "tvpUom")

         sqlCmd.Dispose()
         dbset.CloseDB()
         Return ds
      Else
         sqlCmd.Dispose()
         dbset.CloseDB()
         Return ds
      End If
   End Function

   ''' <summary>
   ''' Sets status -1 when tblItemMast has no non-serialized rows. Otherwise it sets status 7 and
   ''' zeroes LocationRequired. Both paths add the queried table to sr.ReturnDataSet.
   ''' </summary>
   Private Sub ItemSRCI(ByRef sp As SearchParams, ByRef sr As SearchResult, ByRef ds As DataSet, ByRef dbset As DBsetting)
      dbset.OpenDB()
      Dim tmpds As New DataSet
      Dim sqlDA As New SqlDataAdapter
      sqlDA.SelectCommand = New SqlCommand
      sqlDA.SelectCommand.CommandType = CommandType.Text
      sqlDA.SelectCommand.Connection = dbset.DBConnection
      Dim sSQL As String = "" & _
         "SELECT ItemDescription FROM tblItemMast " & _
         "WHERE ISNULL(fISSerialized, 0) = 0 "

      sqlDA.SelectCommand.CommandText = sSQL
      sqlDA.Fill(tmpds, "tblitemmast1")

      If tmpds.Tables("tblitemmast1").Rows.Count = 0 Then
         sr.ReturnDataSet.Tables.Add(tmpds.Tables("tblitemmast1").Copy())
         sr.ReturnStatusCode = -1
         sr.ReturnStatusMsg = "No entry."
      Else
         sr.ReturnDataSet.Tables.Add(tmpds.Tables("tblitemmast1").Copy())
         sr.ReturnStatusCode = 7
         sp.LocationRequired = 0
         sr.ReturnStatusMsg = "Non-serialized item."
      End If

      dbset.CloseDB()
      sSQL = Nothing
      tmpds = New DataSet()
   End Sub

   Public Class ClsAlreadyStoredTable

      Public LocationCode As String
      Public ItemCode As String

      ''' <summary>
      ''' Replaces the caller's DataSet variable with a new DataSet holding one empty table,
      ''' "tvpinstore". LocationCode and ItemCode get the default column type, and IsSerial is an
      ''' Integer column. The caller's previous DataSet is not changed.
      ''' </summary>
      Public Shared Sub FillTempStoreScheme(ByRef ds As DataSet)
         ds = Nothing
         ds = New DataSet
         ds.Tables.Add("tvpinstore")
         ds.Tables(0).Columns.Add("LocationCode")
         ds.Tables(0).Columns.Add("ItemCode")
         ds.Tables(0).Columns.Add("IsSerial", GetType(Integer))
      End Sub

   End Class

End Class
