' Looks up selling prices and promotions for a position code and returns each result as a
' semicolon-delimited string. GETPRICE3 and GETLASTPRICE open the connection, delegate to their TR
' counterparts and then close it, so the TR functions expect an already open connection.
' GETPRICE3TR reads the newest active price-list row, trying the customer-filtered query first and
' then a query without customer or supplier filters. It can then overlay a promotion from
' GETPROMOTION3 field by field. GETLASTPRICETR takes the price from whichever approved quotation,
' sales order or invoice is dated latest. Exceptions are caught and turned into zero-price result
' strings rather than thrown.
Imports Syrono.DraneNix
Imports Syrono.VS4Database
Imports Syrono.VS4Database2

Public Class InventObject
    ''' <summary>
    ''' Provides date formatting, parsing and numeric conversion (FormatTDate, CTDATE,
    ''' FormatQueryDate, FormatHour, StrVal) for the queries and results below.
    ''' </summary>
    Private std As New StandardObject
    ''' <summary>
    ''' Adapts SQL text to the database type and runs single-value lookups (GetFieldText,
    ''' GETFieldDateSQL, GETFieldValueSQL).
    ''' </summary>
    Private dbl As New DatabaseObject
    Private dbl2 As New Database2Object
    ''' <summary>
    ''' Wraps GETPRICE3TR between OpenConnection and CloseConnection; because GETPRICE3TR catches
    ''' its own exceptions, the close is still reached when the lookup fails.
    ''' </summary>
    Function GETPRICE3(ByVal DataObj As DatabaseEnvironment, ByVal iDate As Date, ByVal ARCode As String, ByVal TPOSCode As String, ByVal UnitCode As String, Optional ByVal Quantity As Double = 0, Optional ByVal PriceChannel As Integer = 0, Optional ByVal IncludePromotion As Boolean = True, Optional ByVal APCode As String = "") As String
        DataObj.OpenConnection()
        GETPRICE3 = GETPRICE3TR(DataObj, iDate, ARCode, TPOSCode, UnitCode, Quantity, PriceChannel, IncludePromotion, APCode)
        DataObj.CloseConnection()
    End Function
    ''' <summary>
    ''' Without promotion the result has seven fields, "price;;currency;discountText;;0;", taken
    ''' from the chosen price channel; with promotion the merged result has six fields, the last
    ''' five possibly replaced or extended by promotion values.
    ''' </summary>
    Function GETPRICE3TR(ByVal DataObj As DatabaseEnvironment, ByVal iDate As Date, ByVal ARCode As String, ByVal TPOSCode As String, ByVal UnitCode As String, Optional ByVal Quantity As Double = 0, Optional ByVal PriceChannel As Integer = 0, Optional ByVal IncludePromotion As Boolean = True, Optional ByVal APCode As String = "") As String
        Try
            Dim AR_SQLCon As String, AP_SQLCon As String, POS_SQLCon As String, Unit_SQLCon As String
            Dim Flds As String, Fld_CurCode As String, Fld_PriceText As String
            Dim qDA As New OleDb.OleDbDataAdapter, SQL As String
            Dim ADMIN As String
            Dim GETPRICE As String, GETPROMOTION As String
            Dim tb As New DataTable, tb_admin As New DataTable
            ADMIN = ""
            GETPRICE = ""
            ' An empty ARCode matches only rows with a null or blank customer code, while a given
            ' code matches blank rows or rows for that customer, so general and customer rows
            ' compete in the same ordering.
            If ARCode = "" Then
                AR_SQLCon = " AND (TPPMTARNCode is null or TPPMTARNCode='')"
            Else
                AR_SQLCon = " AND (TPPMTARNCode='' or TPPMTARNCode='" & SqlStr(ARCode) & "')"
            End If
            If APCode = "" Then
                AP_SQLCon = " AND (TPPMTAPNCode is null or TPPMTAPNCode='')"
            Else
                AP_SQLCon = " AND (TPPMTAPNCode='' or TPPMTAPNCode='" & SqlStr(APCode) & "')"
            End If

            ' The position code is always an exact match, so an empty TPOSCode matches only rows
            ' whose position code is blank.
            POS_SQLCon = " AND (TPPMTPOSCode='" & SqlStr(TPOSCode) & "')"
            ' An empty UnitCode applies no unit filter at all; otherwise rows for that unit or
            ' with a blank unit qualify.
            If UnitCode = "" Then
                Unit_SQLCon = ""
            Else
                Unit_SQLCon = " AND (TPPMTUntCode='" & SqlStr(UnitCode) & "' OR TPPMTUntCode='')"
            End If
            Dim QuantityConText As String
            ' A quantity of zero or less turns off tier filtering; otherwise only tiers starting
            ' at or below Quantity remain, e.g. Quantity 25 keeps tiers 1, 10 and 20 but drops 50.
            If Quantity <= 0 Then
                QuantityConText = ""
            Else
                QuantityConText = " AND (TPPMFromQuantity<=" & Quantity & ")"
            End If

            Dim NeedGetGlobalPrice As Boolean = True
            Dim HourText As String
            ' When iDate formatted as day-month-year and parsed back equals iDate, it carries no
            ' time of day, so the cutoff becomes 23:59 and every price list active on that day
            ' counts; otherwise the actual hour of iDate is the cutoff.
            If std.CTDATE(std.FormatTDate(iDate, StandardObject.CTDateType.DDMMYYYY, False, False)) = iDate Then
                HourText = "23:59"
            Else
                HourText = std.FormatHour(iDate, False)
            End If
            Dim lArr_O As String(), lArr_M As String()
            'Đơn giá đối tượng Master
            If ARCode <> "" Then
                ' Sorted newest active date first and then highest starting quantity, so row 0 is
                ' the latest list and, within it, the largest tier not above Quantity. The #$
                ' markers around the date are left for dbl.FormatSQL, which receives the database
                ' type.
                SQL = "SELECT * FROM VS4VPriceListGET WHERE  TPPLActiveDate<=#$" & std.FormatQueryDate(iDate) & " " & HourText & "#$" & AR_SQLCon & AP_SQLCon & POS_SQLCon & Unit_SQLCon & QuantityConText & " ORDER BY TPPLActiveDate DESC,  TPPMFromQuantity DESC"
                SQL = dbl.FormatSQL(SQL, DataObj.DataType, False, False)
                qDA = New OleDb.OleDbDataAdapter(SQL, DataObj.GetConnection)
                qDA.Fill(tb)
                If tb.Rows.Count > 0 Then
                    ' Only the first row's status is checked; when it is not 1, the lookup falls
                    ' through to the unfiltered query even if lower rows are active.
                    If tb.Rows(0).Item("TPPMStatus") = 1 Then
                        NeedGetGlobalPrice = False
                        ' Because + binds tighter than &, PriceChannel is incremented before
                        ' concatenation: channel 0 reads TPPMPrice1, TPPMTCurCode1 and
                        ' TPPMDiscountText1, and channel 2 reads the "3" columns.
                        Flds = "TPPMPrice" & PriceChannel + 1
                        Fld_CurCode = "TPPMTCurCode" & PriceChannel + 1
                        Fld_PriceText = "TPPMDiscountText" & PriceChannel + 1
                        GETPRICE = "" & tb.Rows(0).Item(Flds) & ";" & "" & ";" & tb.Rows(0).Item(Fld_CurCode) & ";" & tb.Rows(0).Item(Fld_PriceText) & ";;0;"
                    End If
                End If
                ' Releasing the table here is why the next block builds a new DataTable before
                ' filling.
                tb = Nothing
            End If
            If NeedGetGlobalPrice Then
                'Đơn giá Global
                tb = New DataTable
                ' This query drops the customer and supplier conditions, so rows carrying any
                ' customer or supplier code are candidates alongside blank ones, ranked by the
                ' same ordering.
                SQL = "SELECT * FROM VS4VPriceListGET WHERE  TPPLActiveDate<=#$" & std.FormatQueryDate(iDate) & " " & HourText & "#$" & POS_SQLCon & Unit_SQLCon & QuantityConText & " ORDER BY TPPLActiveDate DESC,  TPPMFromQuantity DESC"
                SQL = dbl.FormatSQL(SQL, DataObj.DataType, False, False)
                qDA = New OleDb.OleDbDataAdapter(SQL, DataObj.GetConnection)
                qDA.Fill(tb)
                ' With no rows at all, the price string becomes the zero default "0;;;;;0;", which
                ' keeps the seven-field layout.
                If tb.Rows.Count > 0 Then
                    If tb.Rows(0).Item("TPPMStatus") = 1 Then
                        NeedGetGlobalPrice = False
                        Flds = "TPPMPrice" & PriceChannel + 1
                        Fld_CurCode = "TPPMTCurCode" & PriceChannel + 1
                        Fld_PriceText = "TPPMDiscountText" & PriceChannel + 1
                        GETPRICE = "" & tb.Rows(0).Item(Flds) & ";" & "" & ";" & tb.Rows(0).Item(Fld_CurCode) & ";" & tb.Rows(0).Item(Fld_PriceText) & ";;0;"
                    End If
                Else : GETPRICE = "0;;;;;0;"
                End If
                tb = Nothing
            End If

            If IncludePromotion Then
                ' TPrSCode is passed empty, so the promotion is matched through the customer,
                ' supplier, unit and product-hierarchy filters rather than by a promotion item
                ' code.
                GETPROMOTION = GETPROMOTION3(DataObj, iDate, ARCode, TPOSCode, UnitCode, Quantity, PriceChannel, "", APCode)
                lArr_O = Split(GETPRICE, ";")
                lArr_M = Split(GETPROMOTION, ";")
                Dim sPlus As String = "&"
                Dim PriceText As String
                ' A promotion price of 0 keeps the list price; any other promotion price replaces
                ' it, e.g. list 100 and promotion 90 gives 90.
                If std.StrVal("" & lArr_M.GetValue(0)) = 0 Then
                    PriceText = lArr_O.GetValue(0)
                Else
                    PriceText = lArr_M.GetValue(0)
                End If
                ' Field 7 of the promotion string is its TPMMType and decides how promotion fields
                ' 1 to 5 combine with the list fields. Type 1 appends with "&" (list "5%" plus
                ' promo "2%" gives "5%&2%"), type 2 keeps only "&" plus the promotion value
                ' ("&2%"), and any other type replaces outright ("2%"). In every case, an empty
                ' promotion field keeps the list value.
                Select Case std.StrVal("" & lArr_M.GetValue(7))
                    Case 1
                        If CStr(lArr_M.GetValue(1)) = "" Then
                            PriceText = (PriceText & ";" & CStr(lArr_O.GetValue(1)))
                        Else
                            PriceText = (PriceText & ";" & CStr(lArr_O.GetValue(1)) & sPlus & CStr(lArr_M.GetValue(1)))
                        End If
                        If CStr(lArr_M.GetValue(2)) = "" Then
                            PriceText = (PriceText & ";" & CStr(lArr_O.GetValue(2)))
                        Else
                            PriceText = PriceText & ";" & CStr(lArr_O.GetValue(2)) & sPlus & CStr(lArr_M.GetValue(2))
                        End If
                        If CStr(lArr_M.GetValue(3)) = "" Then
                            PriceText = (PriceText & ";" & CStr(lArr_O.GetValue(3)))
                        Else
                            PriceText = PriceText & ";" & CStr(lArr_O.GetValue(3)) & sPlus & CStr(lArr_M.GetValue(3))
                        End If
                        If CStr(lArr_M.GetValue(4)) = "" Then
                            PriceText = (PriceText & ";" & CStr(lArr_O.GetValue(4)))
                        Else
                            PriceText = PriceText & ";" & CStr(lArr_O.GetValue(4)) & sPlus & CStr(lArr_M.GetValue(4))
                        End If
                        If CStr(lArr_M.GetValue(5)) = "" Then
                            PriceText = (PriceText & ";" & CStr(lArr_O.GetValue(5)))
                        Else
                            PriceText = PriceText & ";" & CStr(lArr_O.GetValue(5)) & sPlus & CStr(lArr_M.GetValue(5))
                        End If
                    ' Same per-field pattern as type 1, but the list value is dropped, leaving "&"
                    ' as a marker before the promotion value.
                    Case 2
                        If CStr(lArr_M.GetValue(1)) = "" Then
                            PriceText = (PriceText & ";" & CStr(lArr_O.GetValue(1)))
                        Else
                            PriceText = (PriceText & ";" & sPlus & CStr(lArr_M.GetValue(1)))
                        End If
                        If CStr(lArr_M.GetValue(2)) = "" Then
                            PriceText = (PriceText & ";" & CStr(lArr_O.GetValue(2)))
                        Else
                            PriceText = PriceText & ";" & sPlus & CStr(lArr_M.GetValue(2))
                        End If
                        If CStr(lArr_M.GetValue(3)) = "" Then
                            PriceText = (PriceText & ";" & CStr(lArr_O.GetValue(3)))
                        Else
                            PriceText = PriceText & ";" & sPlus & CStr(lArr_M.GetValue(3))
                        End If
                        If CStr(lArr_M.GetValue(4)) = "" Then
                            PriceText = (PriceText & ";" & CStr(lArr_O.GetValue(4)))
                        Else
                            PriceText = PriceText & ";" & sPlus & CStr(lArr_M.GetValue(4))
                        End If
                        If CStr(lArr_M.GetValue(5)) = "" Then
                            PriceText = (PriceText & ";" & CStr(lArr_O.GetValue(5)))
                        Else
                            PriceText = PriceText & ";" & sPlus & CStr(lArr_M.GetValue(5))
                        End If
                    ' Plain replacement: any non-empty promotion field, including a "0" free
                    ' quantity, overrides the list field.
                    Case Else
                        If CStr(lArr_M.GetValue(1)) = "" Then
                            PriceText = (PriceText & ";" & CStr(lArr_O.GetValue(1)))
                        Else
                            PriceText = PriceText & ";" & CStr(lArr_M.GetValue(1))
                        End If
                        If CStr(lArr_M.GetValue(2)) = "" Then
                            PriceText = (PriceText & ";" & CStr(lArr_O.GetValue(2)))
                        Else
                            PriceText = PriceText & ";" & CStr(lArr_M.GetValue(2))
                        End If
                        If CStr(lArr_M.GetValue(3)) = "" Then
                            PriceText = (PriceText & ";" & CStr(lArr_O.GetValue(3)))
                        Else
                            PriceText = PriceText & ";" & CStr(lArr_M.GetValue(3))
                        End If
                        If CStr(lArr_M.GetValue(4)) = "" Then
                            PriceText = (PriceText & ";" & CStr(lArr_O.GetValue(4)))
                        Else
                            PriceText = PriceText & ";" & CStr(lArr_M.GetValue(4))
                        End If
                        If CStr(lArr_M.GetValue(5)) = "" Then
                            PriceText = (PriceText & ";" & CStr(lArr_O.GetValue(5)))
                        Else
                            PriceText = PriceText & ";" & CStr(lArr_M.GetValue(5))
                        End If
                End Select
                ' Promotion fields 6 to 8 (free unit, type, full-merge flag) are not carried into
                ' the merged string.
                GETPRICE3TR = PriceText
            Else
                GETPRICE3TR = GETPRICE
            End If
        Catch ex As Exception
            ' Any failure, including a conversion error in the overlay, reports a zero price in
            ' the seven-field layout.
            GETPRICE3TR = "0;;;;;0;"
        End Try
    End Function

    ''' <summary>
    ''' The result has nine fields:
    ''' "price;;currency;discountText;freePositionCode;freeQuantity;freeUnit;TPMMType;TPMMFullMerge",
    ''' with each channel-specific field taken from the columns numbered PriceChannel + 1.
    ''' </summary>
    Function GETPROMOTION3(ByVal DataObj As DatabaseEnvironment, ByVal iDate As Date, ByVal ARCode As String, ByVal TPOSCode As String, ByVal UnitCode As String, Optional ByVal Quantity As Double = 0, Optional ByVal PriceChannel As Integer = 0, Optional ByVal TPrSCode As String = "", Optional ByVal APCode As String = "") As String
        Try
            Dim AR_SQLCon As String, AP_SQLCon As String, Item_SQLCon As String, Date_SQLCon As String, PrS_SQLCon As String, Unit_SQLCon As String, AD_SQLCon As String, pCode As String
            Dim FinalSQLCon As String
            Dim Quantity_ConText As String
            Dim Flds As String, Fld_CurCode As String, Fld_PriceText As String, Fld_FreeTPOSCode As String, Fld_FreeTUntCode As String, Fld_FreeQuantity As String
            Dim FreeQuantity As Double
            Dim qDA As New OleDb.OleDbDataAdapter, SQL As String
            Dim GETPROMOTION As String
            Dim tb As New DataTable, tb_admin As New DataTable
            Dim dlCode As String
            Dim rCode As String
            Dim gCode As String
            GETPROMOTION = ""
            ' The connection is opened here as well, so this function can be called without the
            ' wrappers above.
            DataObj.OpenConnection()
            ' Unlike the price-list filters, an empty code here matches only blank strings, not
            ' nulls.
            If ARCode = "" Then
                AR_SQLCon = " AND TPMMTARNCode=''"
            Else
                AR_SQLCon = " AND (TPMMTARNCode='' or TPMMTARNCode='" & SqlStr(ARCode) & "')"
            End If
            If APCode = "" Then
                AP_SQLCon = " AND TPMMTAPNCode=''"
            Else
                AP_SQLCon = " AND (TPMMTAPNCode='' or TPMMTAPNCode='" & SqlStr(APCode) & "')"
            End If

            ' Resolves the product behind the position code from its first line (TPOMLN=1) in
            ' VS4TPOSMB, then reads that product's TPDL, TPSE and TPG1 codes from VS4TProduct for
            ' the hierarchy match below.
            pCode = dbl.GetFieldText("", 0, "TPOMTPOSCode", TPOSCode, "TPOMTPdtCode", "VS4TPOSMB WHERE TPOMLN=1", DataObj.ConnectionString)
            dlCode = dbl.GetFieldText("", 0, "TPdtCode", pCode, "TPdtTPDLCode", "VS4TProduct", DataObj.ConnectionString)
            rCode = dbl.GetFieldText("", 0, "TPdtCode", pCode, "TPdtTPSECode", "VS4TProduct", DataObj.ConnectionString)
            gCode = dbl.GetFieldText("", 0, "TPdtCode", pCode, "TPdtTPG1Code", "VS4TProduct", DataObj.ConnectionString)
            ' The unit filter is always applied, so an empty UnitCode matches only promotions with
            ' a blank unit.
            Unit_SQLCon = " AND (TPMMTUntCode='" & SqlStr(UnitCode) & "' OR TPMMTUntCode='')"

            If TPrSCode = "" Then
                PrS_SQLCon = ""
            Else
                PrS_SQLCon = " OR (TPMMTPrSCode='" & SqlStr(TPrSCode) & "') "
            End If

            ' A promotion line qualifies by exact position code, by the given TPrSCode, or by a
            ' product-hierarchy code. A TPDL match requires blank TPSE, TPG1 and position codes, a
            ' TPSE match requires blank TPG1 and position codes, and a TPG1 match requires only a
            ' blank position code.
            AD_SQLCon = " AND ((TPMMTPOSCode='" & SqlStr(TPOSCode) & "') " & PrS_SQLCon & "  OR (TPMMTPDLCode='" & SqlStr(dlCode) & "' AND TPMMTPSECode='' AND TPMMTPG1Code='' AND TPMMTPOSCode='') OR (TPMMTPSECode='" & SqlStr(rCode) & "' AND TPMMTPG1Code='' AND TPMMTPOSCode='') OR (TPMMTPG1Code='" & SqlStr(gCode) & "' AND TPMMTPOSCode=''))"
            If Quantity <= 0 Then
                Quantity_ConText = ""
            Else
                Quantity_ConText = " AND (TPMMFromQuantity<=" & Quantity & ")"
            End If
            ' The promotion must cover iDate including its hour, which is used as given, without
            ' the 23:59 substitution the price lookup makes.
            Date_SQLCon = " AND TPROFirstDate<=#$" & std.FormatQueryDate(iDate) & " " & std.FormatHour(iDate, False) & "#$ AND TPROLastDate>=#$" & std.FormatQueryDate(iDate) & " " & std.FormatHour(iDate, False) & "#$"
            If TPrSCode = "" Then
                Item_SQLCon = ""
            Else
                Item_SQLCon = " AND (TPMMTPRSCode='" & SqlStr(TPrSCode) & "')"
            End If
            Dim NeedGlobalPro As Boolean = True
            ' When a TPrSCode is supplied, only that code, the quantity tier and the date window
            ' filter the rows; the customer, supplier, unit and hierarchy conditions are dropped.
            If Item_SQLCon <> "" Then
                FinalSQLCon = Item_SQLCon & Quantity_ConText & Date_SQLCon
            Else
                FinalSQLCon = AR_SQLCon & AP_SQLCon & AD_SQLCon & Unit_SQLCon & Quantity_ConText & Date_SQLCon
            End If
            'Lấy giá Object Master
            If ARCode <> "" Or APCode <> "" Then
                ' Runs only when a customer or supplier code is given. Rows are ordered by latest
                ' approval first and then highest starting quantity, and only row 0 is used.
                SQL = "SELECT * FROM VS4VPromotion WHERE  TPROApproveStatus=1 AND TPROCancelStatus=0" & FinalSQLCon & " ORDER BY TPROApproveDate DESC,  TPMMFromQuantity DESC"
                SQL = dbl.FormatSQL(SQL, DataObj.DataType, False, False)
                qDA = New OleDb.OleDbDataAdapter(SQL, DataObj.GetConnection)
                qDA.Fill(tb)
                If tb.Rows.Count > 0 Then
                    ' As in the price lookup, only the first row's status decides whether its
                    ' values are taken.
                    If tb.Rows(0).Item("TPMMStatus") = 1 Then
                        NeedGlobalPro = False
                        Flds = "TPMMPrice" & PriceChannel + 1
                        Fld_CurCode = "TPMMTCurCode" & PriceChannel + 1
                        Fld_PriceText = "TPMMDiscountText" & PriceChannel + 1
                        Fld_FreeTPOSCode = "TPMMFreeTPOSCode" & PriceChannel + 1
                        Fld_FreeQuantity = "TPMMFreeQuantity" & PriceChannel + 1
                        FreeQuantity = std.StrVal("" & tb.Rows(0).Item(Fld_FreeQuantity))
                        ' Quantity type 0 scales the free quantity by whole multiples of the
                        ' starting quantity: free 1 per 10, Quantity 25 gives 25 \ 10 = 2, so 2
                        ' free; any other type keeps the stored free quantity.
                        If std.StrVal("" & tb.Rows(0).Item("TPMMQuantityType")) = 0 Then
                            ' The positive check keeps the integer division below from dividing by
                            ' zero when a tier starts at 0.
                            If tb.Rows(0).Item("TPMMFromQuantity") > 0 Then
                                ' VB's \ converts Double operands to Long by rounding before
                                ' dividing, so a fractional Quantity is rounded first.
                                FreeQuantity = FreeQuantity * (Quantity \ tb.Rows(0).Item("TPMMFromQuantity"))
                            End If
                        End If
                        Fld_FreeTUntCode = "TPMMFreeTUntCode" & PriceChannel + 1
                        GETPROMOTION = "" & tb.Rows(0).Item(Flds) & ";" & "" & ";" & tb.Rows(0).Item(Fld_CurCode) & ";" & tb.Rows(0).Item(Fld_PriceText) & ";" & tb.Rows(0).Item(Fld_FreeTPOSCode) & ";" & FreeQuantity & ";" & tb.Rows(0).Item(Fld_FreeTUntCode) & ";" & tb.Rows(0).Item("TPMMType") & ";" & tb.Rows(0).Item("TPMMFullMerge")
                    End If
                End If
            End If

            'Lấy giá Object Global
            If NeedGlobalPro Then
                ' Reached when no customer or supplier code was given, or when the first query's
                ' top row was not active.
                SQL = "SELECT * FROM VS4VPromotion WHERE   TPROApproveStatus=1 AND TPROCancelStatus=0" & FinalSQLCon & " ORDER BY TPROApproveDate DESC,  TPMMFromQuantity DESC"
                SQL = dbl.FormatSQL(SQL, DataObj.DataType, False, False)
                qDA = New OleDb.OleDbDataAdapter(SQL, DataObj.GetConnection)
                qDA.Fill(tb)
                ' With no rows, the default "0;0;;;;0;;0;0" is returned. Merged under type 0 in
                ' GETPRICE3TR, it keeps the list price, currency and discount text and yields
                ' "price;0;currency;text;;0".
                If tb.Rows.Count > 0 Then
                    If tb.Rows(0).Item("TPMMStatus") = 1 Then
                        NeedGlobalPro = False
                        Flds = "TPMMPrice" & PriceChannel + 1
                        Fld_CurCode = "TPMMTCurCode" & PriceChannel + 1
                        Fld_PriceText = "TPMMDiscountText" & PriceChannel + 1
                        Fld_FreeTPOSCode = "TPMMFreeTPOSCode" & PriceChannel + 1
                        Fld_FreeQuantity = "TPMMFreeQuantity" & PriceChannel + 1
                        FreeQuantity = std.StrVal("" & tb.Rows(0).Item(Fld_FreeQuantity))
                        If std.StrVal("" & tb.Rows(0).Item("TPMMQuantityType")) = 0 Then
                            If tb.Rows(0).Item("TPMMFromQuantity") > 0 Then
                                FreeQuantity = FreeQuantity * (Quantity \ tb.Rows(0).Item("TPMMFromQuantity"))
                            End If
                        End If
                        Fld_FreeTUntCode = "TPMMFreeTUntCode" & PriceChannel + 1
                        GETPROMOTION = "" & tb.Rows(0).Item(Flds) & ";" & "" & ";" & tb.Rows(0).Item(Fld_CurCode) & ";" & tb.Rows(0).Item(Fld_PriceText) & ";" & tb.Rows(0).Item(Fld_FreeTPOSCode) & ";" & FreeQuantity & ";" & tb.Rows(0).Item(Fld_FreeTUntCode) & ";" & tb.Rows(0).Item("TPMMType") & ";" & tb.Rows(0).Item("TPMMFullMerge")
                    End If
                Else : GETPROMOTION = "0;0;;;;0;;0;0"
                End If
                tb = Nothing
            End If
            GETPROMOTION3 = GETPROMOTION
        Catch ex As Exception
            ' An exception yields the same nine-field default as an empty result, so callers
            ' always receive at least nine fields.
            GETPROMOTION3 = "0;0;;;;0;;0;0"
        End Try
    End Function

    ''' <summary>
    ''' Wraps GETLASTPRICETR between OpenConnection and CloseConnection, matching the GETPRICE3
    ''' pattern.
    ''' </summary>
    Function GETLASTPRICE(ByVal DataObj As DatabaseEnvironment, ByVal iDate As Date, ByVal ARCode As String, ByVal TPOSCode As String, ByVal UnitCode As String, Optional ByVal Quantity As Double = 0, Optional ByVal PriceChannel As Integer = 0, Optional ByVal IncludePromotion As Boolean = True) As String
        DataObj.OpenConnection()
        GETLASTPRICE = GETLASTPRICETR(DataObj, iDate, ARCode, TPOSCode, UnitCode, Quantity, PriceChannel, IncludePromotion)
        DataObj.CloseConnection()
    End Function


    ''' <summary>
    ''' Finds the latest approved, non-cancelled quotation, sales order or invoice for this customer
    ''' and position. It reads the price from that kind of document, skipping premium lines. The
    ''' result is "price;;currency;time;;0;", where the currency is the empty CurCode and the fourth
    ''' field is LastQuotationTime.
    ''' </summary>
    Function GETLASTPRICETR(ByVal DataObj As DatabaseEnvironment, ByVal iDate As Date, ByVal ARCode As String, ByVal TPOSCode As String, ByVal UnitCode As String, Optional ByVal Quantity As Double = 0, Optional ByVal PriceChannel As Integer = 0, Optional ByVal IncludePromotion As Boolean = True) As String
        Dim xPOSCode As String = TPOSCode, LastPrice As Decimal, GETPRICE As String
        Dim CurCode As String
        Dim LastQuotationDate As Date, LastQuotationTime As String, LastVSODate As Date, LastIoMDate As Date
        Dim TotalUnit As Double
        Dim Unit_No As Integer, ActiveDate As Date
        CurCode = ""
        ' Initialised to "0", so the fourth field of the result is "0".
        LastQuotationTime = "" & 0
        Dim DocType As Integer
        Try
            ' With an empty position code no lookups run, and the result is "0;;;0;;0;".
            If xPOSCode <> "" Then
                LastIoMDate = dbl.GETFieldDateSQL("TIvoDate", "SELECT TIvoDate FROM VS4VARInvoice WHERE TIvoTARNCode='" & SqlStr(ARCode) & "' AND TIvoApproveStatus=1 and TIvoCancelStatus<>1 AND TIoMTPOSCode='" & SqlStr(xPOSCode) & "'  ORDER BY TIvoDate,TIvoNo DESC", DataObj.ConnectionString)
                LastVSODate = dbl.GETFieldDateSQL("TSODDate", "SELECT TSODDate FROM VS4VSO WHERE TSODTARNCode='" & SqlStr(ARCode) & "' AND  TSODApproveStatus=1 and TSODCancelStatus<>1 AND TSOBTPOSCode='" & SqlStr(xPOSCode) & "'  ORDER BY TSODDate,TSODNo DESC", DataObj.ConnectionString)
                LastQuotationDate = dbl.GETFieldDateSQL("TQuoDate", "SELECT TQuoDate FROM VS4VQuotation WHERE TQuoTARNCode='" & SqlStr(ARCode) & "' AND TQuoApproveStatus=1 and TQuoCancelStatus<>1 AND TQuBTPOSCode='" & SqlStr(xPOSCode) & "'  ORDER BY TQuoDate,TQuoNo DESC", DataObj.ConnectionString)
                Dim LastPriceFromPL As Date
                LastPriceFromPL = dbl.GETFieldDateSQL("TPPLApproveDate", dbl.FormatSQL("SELECT TPPLApproveDate FROM VS4VPricelist WHERE TPPLApproveDate<=#$" & std.FormatQueryDate(iDate) & "#$ AND (TPPMTARNCode='" & SqlStr(ARCode) & "' or TPPMTARNCode='') AND TPPLApproveStatus=1 and TPPLCancelStatus<>1 AND TPPMTPOSCode='" & SqlStr(xPOSCode) & "'  ORDER BY TPPLApproveDate,TPPMTARNCode DESC", DataObj.DataType, False, False), DataObj.ConnectionString)
                DocType = 0
                ' The comparisons are strict, so on equal dates a quotation wins over a sales
                ' order and either of them over an invoice. For example, quotation on day 1 and
                ' sales order and invoice both on day 5 gives DocType 1.
                ActiveDate = LastQuotationDate
                If LastVSODate > ActiveDate Then DocType = 1 : ActiveDate = LastVSODate
                If LastIoMDate > ActiveDate Then DocType = 2 : ActiveDate = LastIoMDate

                ' Each branch reads price, unit calculation and quantity through separate queries
                ' with the same conditions, so they come from the same document kind only when
                ' those queries agree on their first row.
                Select Case DocType
                    Case 0
                        LastPrice = dbl.GETFieldValueSQL("TQuBPrice", "SELECT TQuBPrice FROM VS4VQuotation WHERE TQuoTARNCode='" & SqlStr(ARCode) & "' AND  TQuBIsPremium=0 AND TQuoApproveStatus=1 and TQuoCancelStatus<>1 AND TQuBTPOSCode='" & SqlStr(xPOSCode) & "' ORDER BY TQuoDate,TQuoNo DESC", DataObj.ConnectionString)
                        Unit_No = dbl.GETFieldValueSQL("TQuBUnitCalc", "SELECT TQuBUnitCalc FROM VS4VQuotation WHERE TQuoTARNCode='" & SqlStr(ARCode) & "' AND  TQuBIsPremium=0 AND  TQuoApproveStatus=1 and TQuoCancelStatus<>1 AND TQuBTPOSCode='" & SqlStr(xPOSCode) & "' ORDER BY TQuoDate,TQuoNo DESC", DataObj.ConnectionString)
                        TotalUnit = dbl.GETFieldValueSQL("TQuBQuantity", "SELECT TQuBQuantity FROM VS4VQuotation WHERE TQuoTARNCode='" & SqlStr(ARCode) & "' AND  TQuBIsPremium=0 AND  TQuoApproveStatus=1 and TQuoCancelStatus<>1 AND TQuBTPOSCode='" & SqlStr(xPOSCode) & "' ORDER BY TQuoDate,TQuoNo DESC", DataObj.ConnectionString)
                    Case 1
                        LastPrice = dbl.GETFieldValueSQL("TSOBPrice", "SELECT TSOBPrice FROM VS4VSO WHERE TSODTARNCode='" & SqlStr(ARCode) & "' AND TSOBIsPremium=0 AND TSODApproveStatus=1 and TSODCancelStatus<>1 AND TSOBTPOSCode='" & SqlStr(xPOSCode) & "' ORDER BY TSODDate,TSODNo DESC", DataObj.ConnectionString)
                        Unit_No = dbl.GETFieldValueSQL("TSOBUnitCalc", "SELECT TSOBUnitCalc FROM VS4VSO WHERE TSODTARNCode='" & SqlStr(ARCode) & "' AND TSOBIsPremium=0 AND TSODApproveStatus=1 and TSODCancelStatus<>1 AND TSOBTPOSCode='" & SqlStr(xPOSCode) & "' ORDER BY TSODDate,TSODNo DESC", DataObj.ConnectionString)
                        TotalUnit = dbl.GETFieldValueSQL("TSOBQuantity", "SELECT TSOBQuantity FROM VS4VSO WHERE TSODTARNCode='" & SqlStr(ARCode) & "' AND TSOBIsPremium=0 AND TSODApproveStatus=1 and TSODCancelStatus<>1 AND TSOBTPOSCode='" & SqlStr(xPOSCode) & "' ORDER BY TSODDate,TSODNo DESC", DataObj.ConnectionString)
                    Case 2
                        LastPrice = dbl.GETFieldValueSQL("TIoMPrice", "SELECT TIoMPrice FROM VS4VARInvoice WHERE TIvoTARNCode='" & SqlStr(ARCode) & "' AND  TIoMIsPremium=0  AND  TIvoApproveStatus=1 and TIvoCancelStatus<>1 AND TIoMTPOSCode='" & SqlStr(xPOSCode) & "' ORDER BY TIvoDate,TIvoNo DESC", DataObj.ConnectionString)
                        Unit_No = dbl.GETFieldValueSQL("TIoMUnitCalc", "SELECT TIoMUnitCalc FROM VS4VARInvoice WHERE TIvoTARNCode='" & SqlStr(ARCode) & "' AND  TIoMIsPremium=0  AND  TIvoApproveStatus=1 and TIvoCancelStatus<>1 AND TIoMTPOSCode='" & SqlStr(xPOSCode) & "' ORDER BY TIvoDate,TIvoNo DESC", DataObj.ConnectionString)
                        TotalUnit = dbl.GETFieldValueSQL("TIoMQuantity", "SELECT TIoMQuantity FROM VS4VARInvoice WHERE TIvoTARNCode='" & SqlStr(ARCode) & "' AND  TIoMIsPremium=0  AND  TIvoApproveStatus=1 and TIvoCancelStatus<>1 AND TIoMTPOSCode='" & SqlStr(xPOSCode) & "' ORDER BY TIvoDate,TIvoNo DESC", DataObj.ConnectionString)
                    Case Else
                        Dim lArr As String()
                        GETPRICE = GETPRICE3(DataObj, iDate, ARCode, xPOSCode, UnitCode, Quantity, PriceChannel, True, "")
                        lArr = Split(GETPRICE, ";")
                        LastPrice = std.StrVal("" & lArr.GetValue(0))
                        Unit_No = 0
                        TotalUnit = Quantity
                End Select
            End If
            ' LastPrice is written with the current culture's number formatting.
            GETLASTPRICETR = "" & LastPrice & ";;" & CurCode & ";" & LastQuotationTime & ";;0;"
        Catch ex As Exception
            ' On failure, the price already read (or 0) is still returned in the same layout.
            GETLASTPRICETR = "" & LastPrice & ";;" & CurCode & ";" & LastQuotationTime & ";;0;"
        End Try
    End Function

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a SQL string literal, e.g. a'b becomes a''b.
    ''' </summary>
    Private Function SqlStr(ByVal Value As String) As String
        Return Replace(Value, "'", "''")
    End Function

End Class
