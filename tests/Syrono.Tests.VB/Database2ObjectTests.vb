Imports Syrono.VS4Database2
Imports Syrono.VS4Invent
Imports Xunit

Public Class Database2ObjectTests
    Private ReadOnly dbl2 As New Database2Object

    <Fact>
    Public Sub SystemValueAndManualNumbering()
        SetSystem("Db2TestValue", 4, Nothing)
        Assert.Equal(4.0, dbl2.GetSystemValue3("Db2TestValue", ConnectionString))
        ' A missing setting reads 0.
        Assert.Equal(0.0, dbl2.GetSystemValue3("Db2TestMissing", ConnectionString))
        Execute("DELETE FROM VS4TCode WHERE TCodAlias='WTESTMANUAL'")
        ' TCodSupportManual 1 marks this alias as taking manual codes.
        Execute("INSERT INTO VS4TCode (TCodAlias, TCodTable, TCodPrimaryKey, TCodFormat, TCodSupportManual) VALUES ('WTESTMANUAL', 'VS4TSO', 'TSODNo', 'M####', 1)")
        Assert.True(dbl2.isManualCode2("WTESTMANUAL", ConnectionString))
        ' WSO, the sale order alias used below, answers False.
        Assert.False(dbl2.isManualCode2("WSO", ConnectionString))
    End Sub

    ''' <summary>
    ''' Asks GetCode16 for the next WSO number for the document date under book code DM; every other
    ''' argument is passed empty or off.
    ''' </summary>
    Private Function NextSaleOrderNo(ByVal DocDate As Date) As String
        Return dbl2.GetCode16("WSO", ConnectionString, ConnectionString, DocDate, "00", False, False, 0, False, "DM", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", False, 0)
    End Function

    <Fact>
    Public Sub SuccessiveSaleOrderNumbersFollowTheLastStored()
        ' Removing March 2022 orders makes the count start at 1.
        Execute("DELETE FROM VS4TSO WHERE TSODNo LIKE 'SO2203-%'")
        Dim First As String = NextSaleOrderNo(New Date(2022, 3, 9))
        ' The number is SO, the document date as yyMM, a dash and a four-digit counter: 9 March
        ' 2022 gives SO2203-0001.
        Assert.Equal("SO2203-0001", First)
        ' Storing SO2203-0001 is what moves the next March number on to 0002.
        Execute("INSERT INTO VS4TSO (TSODNo, TSODTSBkCode, TSODTRCACode, TSODTPrjCode, TSODTARNCode) VALUES (?, 'DM', '', '', '')", First)
        Assert.Equal("SO2203-0002", NextSaleOrderNo(New Date(2022, 3, 20)))
        ' April counts on its own, so it starts again at 0001.
        Assert.Equal("SO2204-0001", NextSaleOrderNo(New Date(2022, 4, 1)))
        ' An alias with no numbering row answers "".
        Assert.Equal("", dbl2.GetCode16("WNONE", ConnectionString, ConnectionString, Today, "00", False, False, 0, False, "DM", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", False, 0))
    End Sub

    <Fact>
    Public Sub CustomerPointsCountOnlyTheRange()
        Execute("DELETE FROM VS4TPointTransMB WHERE TPTMTPTrNo LIKE 'PTT%'")
        Execute("DELETE FROM VS4TPointTrans WHERE TPTrNo LIKE 'PTT%'")
        ' PTT1: 10 points on 10 May; PTT2: 5 on 20 May, expiring 25 May; PTT3: 100 in July; PTT4:
        ' 1000 on 12 May but cancelled.
        For Each Trans In {New Object() {"PTT1", New Date(2024, 5, 10), 0, 10, Nothing}, New Object() {"PTT2", New Date(2024, 5, 20), 0, 5, New Date(2024, 5, 25)},
                           New Object() {"PTT3", New Date(2024, 7, 1), 0, 100, Nothing}, New Object() {"PTT4", New Date(2024, 5, 12), 1, 1000, Nothing}}
            Execute("INSERT INTO VS4TPointTrans (TPTrNo, TPTrDate, TPTrTARNCode, TPTrCancelStatus) VALUES (?, ?, 'ARPT', ?)", Trans(0), Trans(1), Trans(2))
            ' Missing expiry dates are stored as NULL.
            Execute("INSERT INTO VS4TPointTransMB (TPTMTPTrNo, TPTMLn, TPTMPoint, TPTMExpireDate) VALUES (?, 1, ?, ?)", Trans(0), Trans(3), If(Trans(4), DBNull.Value))
        Next
        Dim env As New DatabaseEnvironment With {.ConnectionString = ConnectionString}
        ' From 1 to 20 May, PTT1's 10 plus PTT2's 5 give 15; the cancelled PTT4 and July's PTT3
        ' add nothing.
        Assert.Equal(15.0, dbl2.GetCustomerPoint2(dbl2, env, "ARPT", New Date(2024, 5, 1), New Date(2024, 5, 20), False))
        ' Over all of May the total is 10: PTT2's 5 points, expiring on the 25th, are not in it.
        Assert.Equal(10.0, dbl2.GetCustomerPoint2(env, "ARPT", New Date(2024, 5, 1), New Date(2024, 5, 31)))
        Assert.Equal(0.0, dbl2.GetCustomerPoint2(env, "ARNONE", New Date(2024, 5, 1), New Date(2024, 5, 31)))
        Dim Lines As New Data.DataTable
        ' The method answers with SQL text, which the adapter below runs.
        Dim SQL As String = dbl2.GetCustomerPointTransaction(dbl2, env, "ARPT", New Date(2024, 5, 1), New Date(2024, 5, 31), False)
        ' Fill opens and closes the connection on its own.
        Call New System.Data.OleDb.OleDbDataAdapter(SQL, New System.Data.OleDb.OleDbConnection(ConnectionString)).Fill(Lines)
        ' The list holds May's transactions in date order, 10, 12 and 20 May, the cancelled PTT4
        ' included, and leaves out July's PTT3.
        Assert.Equal({"PTT1", "PTT4", "PTT2"}, Lines.Rows.Cast(Of Data.DataRow).Select(Function(r) CStr(r("TPTrNo"))))
    End Sub
End Class

Public Class InventObjectTests
    Private ReadOnly invent As New InventObject
    Private ReadOnly env As New DatabaseEnvironment With {.ConnectionString = ConnectionString}

    ''' <summary>
    ''' xUnit runs this before each test, so the price list and promotion are rebuilt every time.
    ''' </summary>
    Public Sub New()
        ' The day-first culture the web programs run in (their Web.config globalization).
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Execute("DELETE FROM VS4TPricelistMB WHERE TPPMTPPLNo='PLT1'")
        Execute("DELETE FROM VS4TPricelist WHERE TPPLNo='PLT1'")
        Execute("INSERT INTO VS4TPricelist (TPPLNo, TPPLApproveStatus, TPPLCancelStatus, TPPLActiveDate, TPPLApproveDate) VALUES ('PLT1', 1, 0, '2024-01-01', '2024-01-01')")
        ' Each line gives line number, from quantity, customer code and price; ARIT's own line
        ' starts at 2 units for 80.
        For Each Line In {New Object() {1, 1, "", 100}, New Object() {2, 10, "", 90}, New Object() {3, 2, "ARIT", 80}}
            ' The array fills the three ? in order.
            Execute("INSERT INTO VS4TPricelistMB (TPPMTPPLNo, TPPMLn, TPPMTPOSCode, TPPMFromQuantity, TPPMTUntCode, TPPMTARNCode, TPPMTAPNCode, TPPMPrice1, TPPMTCurCode1, TPPMDiscountText1, TPPMStatus) VALUES ('PLT1', ?, 'POSIT', ?, '', ?, '', ?, 'THB', '5%', 1)", Line)
        Next
        Execute("DELETE FROM VS4TPromotionMB WHERE TPMMTProNo='PRT1'")
        Execute("DELETE FROM VS4TPromotion WHERE TProNo='PRT1'")
        ' PRT1 runs from 1 June to the end of 30 June 2024.
        Execute("INSERT INTO VS4TPromotion (TProNo, TProApproveStatus, TProCancelStatus, TProFirstDate, TProLastDate, TProApproveDate) VALUES ('PRT1', 1, 0, '2024-06-01', '2024-06-30 23:59', '2024-05-30')")
        ' From 10 units of POSIT the price is 85, with one POSFREE free.
        Execute("INSERT INTO VS4TPromotionMB (TPMMTProNo, TPMMLn, TPMMTPOSCode, TPMMFromQuantity, TPMMTUntCode, TPMMTARNCode, TPMMTAPNCode, TPMMTPDLCode, TPMMTPSECode, TPMMTPG1Code, TPMMTPrSCode, TPMMPrice1, TPMMTCurCode1, TPMMDiscountText1, TPMMStatus, TPMMFreeTPOSCode1, TPMMFreeQuantity1, TPMMFreeTUntCode1, TPMMQuantityType, TPMMType, TPMMFullMerge) " &
                "VALUES ('PRT1', 1, 'POSIT', 10, '', '', '', '', '', '', '', 85, 'THB', '', 1, 'POSFREE', 1, '', 0, 0, 0)")
    End Sub

    <Fact>
    Public Sub PriceComesFromTheLatestListAndBreak()
        ' One unit takes the first break at 100, while 12 units pass the break at 10 and get 90.
        Assert.Equal("100.0000;;THB;5%;;0;", invent.GETPRICE3(env, New Date(2024, 3, 1), "", "POSIT", "", 1, 0, False))
        Assert.Equal("90.0000;;THB;5%;;0;", invent.GETPRICE3(env, New Date(2024, 3, 1), "", "POSIT", "", 12, 0, False))
        ' ARIT's own line, from 2 units, gives 80 for 5 units.
        Assert.Equal("80.0000;;THB;5%;;0;", invent.GETPRICE3(env, New Date(2024, 3, 1), "ARIT", "POSIT", "", 5, 0, False))
        ' Before the list's active date no price is found.
        Assert.Equal("0;;;;;0;", invent.GETPRICE3(env, New Date(2023, 3, 1), "", "POSIT", "", 5, 0, False))
    End Sub

    <Fact>
    Public Sub PromotionGivesItsPriceAndFreeItems()
        ' 25 units hold two whole steps of 10, matching the 2 free POSFREE in the answer.
        Assert.Equal("85.0000;;THB;;POSFREE;2;;0;0", invent.GETPROMOTION3(env, New Date(2024, 6, 15, 10, 0, 0), "", "POSIT", "", 25))
        env.CloseConnection()
        ' July is after the promotion, so its fields are empty or 0.
        Assert.Equal("0;0;;;;0;;0;0", invent.GETPROMOTION3(env, New Date(2024, 7, 15), "", "POSIT", "", 25))
        env.CloseConnection()
        ' Inside the promotion, GETPRICE3 answers with the promotion price and free item while
        ' keeping the list's 5% discount.
        Assert.Equal("85.0000;;THB;5%;POSFREE;2", invent.GETPRICE3(env, New Date(2024, 6, 15, 10, 0, 0), "", "POSIT", "", 25))
    End Sub

    <Fact>
    Public Sub LastPriceComesFromTheLatestApprovedSaleOrder()
        Execute("DELETE FROM VS4TSOMB WHERE TSOBTSODNo='SOLPT1'")
        Execute("DELETE FROM VS4TSO WHERE TSODNo='SOLPT1'")
        Execute("INSERT INTO VS4TSO (TSODNo, TSODDate, TSODTSBkCode, TSODTRCACode, TSODTPrjCode, TSODTARNCode, TSODApproveStatus, TSODCancelStatus) VALUES ('SOLPT1', '2024-02-01', 'DM', '', '', 'ARLP', 1, 0)")
        Execute("INSERT INTO VS4TSOMB (TSOBTSODNo, TSOBLn, TSOBTPOSCode, TSOBPrice, TSOBIsPremium, TSOBQuantity) VALUES ('SOLPT1', 1, 'POSIT', 77, 0, 3)")
        ' The 77 comes from SOLPT1, approved and dated 1 February, before the asked date.
        Assert.Equal("77;;;0;;0;", invent.GETLASTPRICE(env, New Date(2024, 3, 1), "ARLP", "POSIT", ""))
        ' With an empty product code nothing is found and the price is 0.
        Assert.Equal("0;;;0;;0;", invent.GETLASTPRICE(env, New Date(2024, 3, 1), "ARLP", "", ""))
    End Sub
End Class
