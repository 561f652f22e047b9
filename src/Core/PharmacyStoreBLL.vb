Imports System.Configuration
Imports System.Data
Imports System.Web
Imports Cylaza.Mediware.CAS.Domain
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core
    Public Class PharmacyStoreBLL
        ''' <summary>
        ''' Read from the "PharmacyStore" entry of the configuration on every access. If that entry
        ''' is missing, ConnectionStrings returns Nothing and reading its ConnectionString throws.
        ''' </summary>
        Private Shared ReadOnly Property ConnectionString As String
            Get
                Return ConfigurationManager.ConnectionStrings("PharmacyStore").ConnectionString
            End Get
        End Property

        ' Runs a query whose values are passed as @p0, @p1 ... and returns its rows.
        Friend Shared Function GetTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            ' The connection is never opened here because DbDataAdapter.Fill opens a closed
            ' connection itself and closes it again afterwards.
            Using con As New NpgsqlConnection(ConnectionString)
                Using cmd As New NpgsqlCommand(sql, con)
                    AddParams(cmd, values)
                    Dim dt As New DataTable
                    Using da As New NpgsqlDataAdapter(cmd)
                        da.Fill(dt)
                    End Using
                    ' Only all-lower-case names are changed. For example, stn_nextquono becomes
                    ' STN_NEXTQUONO, which is the form that GetQuotationNo and
                    ' LoadCommonParameters index by. Mixed-case quoted aliases such as "PreItCode"
                    ' or "QtyType" keep their exact spelling.
                    For Each col As DataColumn In dt.Columns
                        If col.ColumnName = col.ColumnName.ToLowerInvariant() Then col.ColumnName = col.ColumnName.ToUpperInvariant()
                    Next
                    Return dt
                End Using
            End Using
        End Function

        ''' <summary>
        ''' Runs on the transaction's own connection, so every write made by SaveQuotation commits
        ''' or rolls back together. It returns the first column of the first row. When nothing comes
        ''' back, as with an UPDATE ... RETURNING that matches no row, the result is Nothing.
        ''' </summary>
        Private Shared Function Execute(ByVal tran As NpgsqlTransaction, ByVal sql As String, ByVal ParamArray values() As Object) As Object
            Using cmd As New NpgsqlCommand(sql, tran.Connection, tran)
                AddParams(cmd, values)
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Private Shared Sub AddParams(ByVal cmd As NpgsqlCommand, ByVal values() As Object)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
        End Sub

        Public Function GetStoreParams(ByVal stCode As String) As DataTable
            Return GetTable("SELECT psn_grnqtydecimal, psn_purchtaxmrpwise FROM ps_store WHERE st_code = @p0", stCode)
        End Function

        Public Function GetInventorySettingsForHospital() As DataTable
            ' The hospital code comes from the current request's session, so this only works
            ' inside an ASP.NET request that has session state.
            Return GetTable("SELECT hon_decimal FROM ps_hospital WHERE ho_code = @p0", HttpContext.Current.Session("HoCode"))
        End Function

        Public Function GetPurchaseOrderParameters(ByVal stCode As String, ByVal hoCode As String) As DataTable
            Return GetTable("SELECT psc_supp_item FROM ps_store WHERE st_code = @p0 AND ho_code = @p1", stCode, hoCode)
        End Function

        Public Function LoadCommonParameters(ByVal stCode As String, ByVal hoCode As String) As StoreParameterDto
            ' The join keeps only a store that belongs to the given hospital.
            Dim dt As DataTable = GetTable("SELECT h.hon_inventorydecimal, s.psn_grnqtydecimal FROM ps_store s JOIN ps_hospital h ON h.ho_code = s.ho_code WHERE s.st_code = @p0 AND h.ho_code = @p1", stCode, hoCode)
            Dim dto As New StoreParameterDto
            ' When no row matches, the returned DTO keeps both values at 0.
            If dt.Rows.Count > 0 Then
                dto.HON_INVENTORYDECIMAL = dt.Rows(0)("HON_INVENTORYDECIMAL")
                dto.PSN_GRNQTYDECIMAL = dt.Rows(0)("PSN_GRNQTYDECIMAL")
            End If
            Return dto
        End Function

        Public Function GetQuotationNo(ByVal stCode As String) As String
            Dim dt As DataTable = GetTable("SELECT stn_nextquono FROM ps_store WHERE st_code = @p0", stCode)
            ' An unknown store code yields an empty number rather than an error.
            If dt.Rows.Count = 0 Then Return ""
            Return dt.Rows(0)("STN_NEXTQUONO").ToString()
        End Function

        ' Suppliers are the hospital's, not a store's: stCode and suCode (the page passes it empty) narrow nothing.
        Public Function GetSupplier(ByVal stCode As String, ByVal filter As String, ByVal suCode As String) As DataTable
            ' ILIKE with '%' on both sides is a case-insensitive substring match, so "acme" finds
            ' "Acme Pharma Distributors". An empty filter lists every supplier. A null filter
            ' makes the pattern NULL, which matches nothing.
            Return GetTable("SELECT suc_name, su_code FROM ps_supplier WHERE suc_name ILIKE '%' || @p0 || '%' ORDER BY suc_name", filter)
        End Function

        Public Function GetSupplierTermslist(ByVal suCode As String) As DataTable
            Return GetTable("SELECT suc_terms FROM ps_supplier WHERE su_code = @p0", suCode)
        End Function

        Public Function GetManufacturer(ByVal filter As String) As DataTable
            Return GetTable("SELECT mfc_desc, mf_code FROM ps_manufacturer WHERE mfc_desc ILIKE '%' || @p0 || '%' ORDER BY mfc_desc", filter)
        End Function

        ' drugFilter is a condition on the item table (alias MEDDESC) built by the page; a, b and c come empty and are not used.
        Public Function GetMedicine(ByVal stCode As String, ByVal drugFilter As String, ByVal suCode As String, ByVal a As String, ByVal b As String, ByVal c As String) As DataTable
            ' The LEFT JOIN on stock for store @p0 keeps items with no stock row, and COALESCE
            ' shows 0 for them. The inner joins drop any item that lacks a category, unit or
            ' manufacturer. When @p1 is '', the supplier test is switched off. Otherwise only
            ' items listed for that supplier in ps_supplieritem are returned; with SU2, for
            ' example, IT4 appears and IT1 does not.
            Return GetTable("SELECT MEDDESC.itc_desc, MEDDESC.it_code, MEDDESC.itc_alias, mc.mcc_alias, mc.mc_code, COALESCE(st.itn_qoh, 0) AS itn_qoh," &
                " MEDDESC.itc_purtype, COALESCE(st.itn_lprate, 0) AS itn_lprate, COALESCE(st.itn_originalmrp, 0) AS itn_originalmrp, un.unc_alias, un.un_code," &
                " mf.mfc_desc, MEDDESC.itc_fretype, mc.mcc_stockable, mc.mcc_batchrqd, MEDDESC.itc_mrptype, COALESCE(st.itn_mrp, 0) AS itn_mrp, mf.mf_code" &
                " FROM ps_item MEDDESC JOIN ps_category mc ON mc.mc_code = MEDDESC.mc_code JOIN ps_unit un ON un.un_code = MEDDESC.un_code" &
                " JOIN ps_manufacturer mf ON mf.mf_code = MEDDESC.mf_code LEFT JOIN ps_itemstock st ON st.it_code = MEDDESC.it_code AND st.st_code = @p0" &
                " WHERE " & drugFilter & " AND (@p1 = '' OR EXISTS (SELECT 1 FROM ps_supplieritem si WHERE si.it_code = MEDDESC.it_code AND si.su_code = @p1))" &
                " ORDER BY MEDDESC.itc_desc", stCode, If(suCode, ""))
        End Function

        Public Function GetTaxes(ByVal filter As String) As DataTable
            Return GetTable("SELECT txc_desc, tx_code, txn_purper, txn_mrpper, txc_freeqtytax, txn_salper FROM ps_tax WHERE txc_desc ILIKE '%' || @p0 || '%' ORDER BY txc_desc", filter)
        End Function

        Public Function GetQutationMaster(ByVal quSlNo As String) As DataTable
            ' The LEFT JOIN keeps the quotation row even when its supplier row is missing;
            ' suc_name is then NULL.
            Return GetTable("SELECT q.qu_no, q.qud_date, s.suc_name, q.su_code, q.quc_type, q.quc_desc, q.qud_expiry, q.quc_cancel" &
                " FROM ps_quotation q LEFT JOIN ps_supplier s ON s.su_code = q.su_code WHERE q.qu_slno = @p0", quSlNo)
        End Function

        Public Function getQutationDetail(ByVal quSlNo As String) As DataTable
            ' PreItCode repeats the stored item code so that SaveQuotation can still find the line
            ' after the user changes its item. The constants saved = 1 and removed = 0 mark every
            ' loaded line as already stored and not deleted; these are the flags SaveQuotation
            ' branches on.
            Return GetTable("SELECT i.itc_desc, d.it_code, d.it_code AS ""PreItCode"", mf.mfc_desc, mf.mf_code, mc.mcc_alias, mc.mc_code," &
                " d.quc_qtytype AS ""QtyType"", d.qun_qty, d.quc_freetype AS ""FreeType"", d.qun_freeqty, d.qun_rate, d.qun_mrp," &
                " t.txc_desc, d.tx_code, t.txn_purper, t.txn_mrpper, d.quc_taxonmrp, t.txc_freeqtytax, d.qun_taxamt, d.qun_disper," &
                " d.qun_disamt AS ""DiscAmount"", 1 AS saved, 0 AS removed" &
                " FROM ps_quotationdetl d JOIN ps_item i ON i.it_code = d.it_code JOIN ps_manufacturer mf ON mf.mf_code = i.mf_code" &
                " JOIN ps_category mc ON mc.mc_code = i.mc_code LEFT JOIN ps_tax t ON t.tx_code = d.tx_code" &
                " WHERE d.qu_slno = @p0 ORDER BY d.qud_lineno", quSlNo)
        End Function

        ''' <summary>
        ''' All writes share one transaction. If any statement throws, the Using block disposes the
        ''' uncommitted transaction, the error is logged, and Nothing is returned, which the caller
        ''' can treat as failure. nextval is not undone by the rollback, but the stn_nextquono
        ''' increment is.
        ''' </summary>
        Public Function SaveQuotation(ByVal dto As StoreQuotationDTO) As StoreQuotationDTO
            Try
                Using con As New NpgsqlConnection(ConnectionString)
                    con.Open()
                    Using tran As NpgsqlTransaction = con.BeginTransaction()
                        ' An empty serial number marks a new quotation. For an existing one, the
                        ' serial and number are kept as they are.
                        If String.IsNullOrEmpty(dto.QuoSlNo) Then
                            dto.QuoSlNo = Execute(tran, "SELECT nextval('ps_quotation_slno')::text")
                            ' RETURNING gives the value before the increment. For example, a
                            ' counter at 1001 is stored as 1002 and "1001" is returned, which is
                            ' the number GetQuotationNo showed on the page. An unknown store
                            ' matches no row, so QuNo becomes Nothing.
                            dto.QuNo = Execute(tran, "UPDATE ps_store SET stn_nextquono = stn_nextquono + 1 WHERE st_code = @p0 RETURNING (stn_nextquono - 1)::text", dto.StCode)
                            Execute(tran, "INSERT INTO ps_quotation (qu_slno, qu_no, st_code, ho_code, su_code, qud_date, qud_expiry, quc_type, quc_desc, qun_total, quc_user)" &
                                " VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10)",
                                dto.QuoSlNo, dto.QuNo, dto.StCode, dto.MhCode, dto.SuCode, dto.Quodate, dto.QuoExpiryDate, dto.QuoType, dto.QuoRepDesc, dto.TotalAmount, dto.UserCode)
                        Else
                            ' An edit changes only the supplier, expiry, type, description and
                            ' total, and records the edit reason, the user and the time. The
                            ' number, store and quotation date stay as first saved.
                            Execute(tran, "UPDATE ps_quotation SET su_code = @p1, qud_expiry = @p2, quc_type = @p3, quc_desc = @p4, qun_total = @p5," &
                                " quc_editreason = @p6, quc_edituser = @p7, qud_edited = now() WHERE qu_slno = @p0",
                                dto.QuoSlNo, dto.SuCode, dto.QuoExpiryDate, dto.QuoType, dto.QuoRepDesc, dto.TotalAmount, dto.EditReason, dto.UserCode)
                        End If
                        ' Each line's flags choose its action. Saved and Removed deletes the
                        ' stored line. Saved alone updates it. Neither flag inserts it. Removed
                        ' without Saved means a line that was never stored, so it is skipped.
                        For Each line As StoreQuotationDetlDTO In dto.DtoDetl
                            If line.Saved And line.Removed Then
                                ' The line is found by the code it was stored under (PreItemCode),
                                ' not by the code currently shown.
                                Execute(tran, "DELETE FROM ps_quotationdetl WHERE qu_slno = @p0 AND it_code = @p1", dto.QuoSlNo, line.PreItemCode)
                            ElseIf line.Saved Then
                                ' it_code = @p2 lets an edited line switch to another item; for
                                ' example, a stored IT1 line rewritten as IT4 keeps its place.
                                ' NULLIF stores an empty tax code as NULL.
                                Execute(tran, "UPDATE ps_quotationdetl SET it_code = @p2, quc_qtytype = @p3, qun_qty = @p4, quc_freetype = @p5, qun_freeqty = @p6," &
                                    " qun_rate = @p7, qun_mrp = @p8, tx_code = NULLIF(@p9, ''), quc_taxonmrp = @p10, qun_taxamt = @p11, qun_disper = @p12," &
                                    " qun_disamt = @p13, qun_netamt = @p14 WHERE qu_slno = @p0 AND it_code = @p1",
                                    dto.QuoSlNo, line.PreItemCode, line.StrItemCode, line.qtyType, line.NumQuantity, line.freeType, line.NumFreeQuantity,
                                    line.NumRate, line.NumMrp, line.StrTaxCode, line.CharTaxOnMRP, line.NumTaxAmount, line.NumDiscpercent, line.NumDiscAmount, line.NumNetAmount)
                            ElseIf Not line.Removed Then
                                ' A null tax code is first turned into '' here, and NULLIF then
                                ' turns that '' into NULL.
                                Execute(tran, "INSERT INTO ps_quotationdetl (qu_slno, it_code, quc_qtytype, qun_qty, quc_freetype, qun_freeqty, qun_rate, qun_mrp," &
                                    " tx_code, quc_taxonmrp, qun_taxamt, qun_disper, qun_disamt, qun_netamt)" &
                                    " VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, NULLIF(@p8, ''), @p9, @p10, @p11, @p12, @p13)",
                                    dto.QuoSlNo, line.StrItemCode, line.qtyType, line.NumQuantity, line.freeType, line.NumFreeQuantity, line.NumRate, line.NumMrp,
                                    If(line.StrTaxCode, ""), line.CharTaxOnMRP, line.NumTaxAmount, line.NumDiscpercent, line.NumDiscAmount, line.NumNetAmount)
                            End If
                        Next
                        ' Nothing becomes visible to other connections until every header and line
                        ' statement has succeeded.
                        tran.Commit()
                    End Using
                End Using
                ' The same DTO is returned, now carrying the new QuoSlNo and QuNo when the
                ' quotation was new.
                Return dto
            Catch ex As Exception
                Call New GenFunction().AddToLogFile("Method : SaveQuotation , Exception: " & ex.Message, ex, "", "")
                Return Nothing
            End Try
        End Function

        Public Function UpdateCancelQuotation(ByVal quSlNo As String, ByVal reason As String, ByVal userCode As String, ByVal hoCode As String) As Boolean
            ' Matching only where quc_cancel = 'N' means a quotation that is already cancelled, or
            ' one from another hospital, returns no row and so gives False. GetTable is used here
            ' so the RETURNING rows can be counted.
            Return GetTable("UPDATE ps_quotation SET quc_cancel = 'Y', quc_cancelreason = @p1, quc_canceluser = @p2, qud_cancelled = now()" &
                " WHERE qu_slno = @p0 AND ho_code = @p3 AND quc_cancel = 'N' RETURNING qu_slno", quSlNo, reason, userCode, hoCode).Rows.Count > 0
        End Function
    End Class
End Namespace
