' Turns the discount text entered for a bill line into a money amount. A discount list joins
' entries with "+". An entry is a flat total such as "5", a per-unit amount such as "@5" or a
' percentage such as "10%", and the list may end with a code (AU, AN, A54, DU, DN) that rounds the
' result. ValidDiscountTextList cleans the list through ValidDiscountText.
' GetValueDiscountTextList cleans the list first, prices each entry through GetValueDiscountText
' against a unit price that drops after every entry, and then applies the rounding code.
Imports Artinsoft.VB6.DB


Public Class BillFooterObject2

    ''' <summary>
    ''' Supplies the StrVal, StrVal2, FixNumber and Round calls used below.
    ''' </summary>
    Dim std As New Syrono.DraneNix.StandardObject
    Dim dbl As New Syrono.VS4Database.DatabaseObject


#Region "Discount"
    Private Function GetValueDiscountText(ByVal iUnitPrice As Double, ByVal iDiscountText As String, Optional ByVal iQuantity As Double = 1) As Double
        Dim ival As Double = 0
        Dim iTextA As String
        Dim iTextA2 As String
        Dim iTextTotal As String
        Dim iqty As Double
        Dim iamount As Double

        iTextTotal = Trim(iDiscountText)

        If Left(iTextTotal, 1) = "@" Then
            iTextTotal = Right(iTextTotal, Len(iTextTotal) - 1)
            iTextA = "@"
        Else
            iTextA = ""
        End If

        If Right(iTextTotal, 1) = "%" Then
            iTextTotal = Left(iTextTotal, Len(iTextTotal) - 1)
            iTextA2 = "%"
        Else
            iTextA2 = ""
        End If

        If iTextA2 = "%" Then
            iTextA = ""
        End If

        iamount = std.StrVal(iTextTotal)
        iqty = iQuantity
        ' Zero quantity counts as 1.
        If iqty = 0 Then iqty = 1

        If iamount <> 0 Then
            If iTextA = "" And iTextA2 = "" Then
                ival = iamount
            ElseIf iTextA = "@" And iTextA2 = "" Then
                ival = iamount * iqty
            ElseIf iTextA = "" And iTextA2 = "%" Then
                ival = ((iamount / 100) * iUnitPrice) * iqty
            End If
        End If

        GetValueDiscountText = std.FixNumber(ival, 2)
    End Function

    ''' <summary>
    ''' Discounts chain: each entry is priced on the unit price left after the entries before it, so
    ''' percentages compound. Example for price 100, quantity 2 and "10%+5%": the first entry gives
    ''' 20 and the unit price drops to 90, then 5% of 90 × 2 gives 9, for a total of 29. An empty
    ''' list, or one where every entry is invalid, returns 0.
    ''' </summary>
    Public Function GetValueDiscountTextList(ByVal iUnitPrice As Double, ByVal iDiscountTextList As String, Optional ByVal iQuantity As Double = 1) As Double
        'Cal discount on price included
        Dim iDiscountListValid As String = ValidDiscountTextList(iDiscountTextList, 8)

        Dim iDiscountText As String
        Dim iAmountInc As Double
        Dim iQtyInc As Double
        Dim iTextA As String
        Dim iTextA2 As String

        Dim i As Long
        Dim iAmountDisc As Double
        Dim iTotalDisc As Double = 0.0#

        iAmountInc = iUnitPrice
        iQtyInc = iQuantity
        If iQtyInc = 0 Then iQtyInc = 1

        If iDiscountListValid <> "" Then
            Dim iArray() As String = Split(iDiscountListValid, "+")
            For i = 0 To UBound(iArray)
                iDiscountText = iArray(i)
                Select Case UCase(iDiscountText)
                    ' Rounding codes are not amounts, so the loop skips them and they are read
                    ' only after it.
                    Case "AU", "AN", "A54", "DU", "DN"
                        GoTo ContinueLoop1
                End Select
                If Left(iDiscountText, 1) = "@" Then
                    iDiscountText = Right(iDiscountText, Len(iDiscountText) - 1)
                    iTextA = "@"
                Else
                    iTextA = ""
                End If

                If Right(iDiscountText, 1) = "%" Then
                    iDiscountText = Left(iDiscountText, Len(iDiscountText) - 1)
                    iTextA2 = "%"
                Else
                    iTextA2 = ""
                End If

                If iTextA2 = "%" Then
                    iTextA = ""
                End If

                iAmountDisc = GetValueDiscountText(iAmountInc, iArray(i), iQtyInc)
                ' Turns this entry's total back into a per-unit amount, so the next entry sees the
                ' reduced price.
                iAmountInc = iAmountInc - (iAmountDisc / iQtyInc)
                iTotalDisc = iTotalDisc + iAmountDisc
ContinueLoop1:
            Next

            Dim iTotalDiscWhole As Double
            iTotalDiscWhole = Fix(iTotalDisc)

            ' Only the last element is checked, which matches ValidDiscountTextList keeping a code
            ' only in last place.
            Dim iEndDiscount As String = UCase(iArray(UBound(iArray)))
            Select Case iEndDiscount
                Case "AU", "DN"
                    ' AU and DN drop the fraction, so 12.75 becomes 12.
                    If iTotalDisc > iTotalDiscWhole Then iTotalDisc = iTotalDiscWhole
                Case "AN", "DU"
                    ' AN and DU go up to the next whole number, so 12.25 becomes 13, while a whole
                    ' total stays as it is.
                    If iTotalDisc > iTotalDiscWhole Then iTotalDisc = iTotalDiscWhole + 1
                Case "A54"
                    ' A54 works on the net unit price after the discount, then rebuilds the total
                    ' from the rounded net price times the quantity.
                    Dim iNetPrice As Double = iUnitPrice - iTotalDisc / iQtyInc
                    Dim iNetPrice2 As Double = std.Round(iNetPrice, 2)
                    Dim iNetPriceWhole As Double = Fix(iNetPrice)

                    ' This rounds the net unit price, not the discount. For price 100 and discount
                    ' 12.50, the net is 87.50, which is above 87.44, so the net becomes 88 and the
                    ' discount 12 for each unit.
                    If iNetPrice2 > iNetPriceWhole + 0.44 Then
                        iTotalDisc = (iUnitPrice - (iNetPriceWhole + 1)) * iQtyInc
                    Else
                        iTotalDisc = (iUnitPrice - std.Round(iNetPrice2, 0)) * iQtyInc
                    End If
            End Select
        End If

        GetValueDiscountTextList = std.FixNumber(iTotalDisc, 2)
    End Function

    ''' <summary>
    ''' Cleans one entry: doubled markers are collapsed, and spaces and commas are removed before
    ''' parsing. It returns empty for a zero value, and for a rounding code unless LastList is set,
    ''' so the caller drops those entries.
    ''' </summary>
    Private Function ValidDiscountText(ByVal iDiscountText As String, Optional ByVal iDiscountDecimal As Integer = 5, Optional ByVal LastList As Boolean = False) As String
        Dim ix As Integer
        ValidDiscountText = ""

        Dim iStrDiscount As String
        iStrDiscount = Replace(Replace(Replace(Replace(iDiscountText, "@@", "@"), "%%", "%"), " ", ""), ",", "")
        iStrDiscount = Trim(iStrDiscount)

        Dim iTextA As String
        Dim iTextA2 As String
        Select Case UCase(iStrDiscount)
            Case "AU", "AN", "A54", "DU", "DN"
                If LastList Then
                    ValidDiscountText = UCase(iStrDiscount)
                Else
                    ValidDiscountText = ""
                End If
                GoTo ExitFunctionLine
        End Select

        If Left(iStrDiscount, 1) = "@" Then
            iStrDiscount = Right(iStrDiscount, Len(iStrDiscount) - 1)
            iTextA = "@"
        Else
            iTextA = ""
        End If

        If Right(iStrDiscount, 1) = "%" Then
            iStrDiscount = Left(iStrDiscount, Len(iStrDiscount) - 1)
            iTextA2 = "%"
        Else
            iTextA2 = ""
        End If

        If iTextA2 = "%" Then
            iTextA = ""
        End If
        Dim iStr As String
        Dim iDiscountValue As Double = std.StrVal2(iStrDiscount, iDiscountDecimal)
        If iDiscountValue = 0 Then
            ValidDiscountText = ""
            GoTo ExitFunctionLine
        End If
        ' The value is formatted with iDiscountDecimal places, then trailing zeros and a bare
        ' point are removed. With 3 places, 5 gives "5.000", then "5.00", "5.0", "5." and finally
        ' "5"; 12.5 gives "12.500" and stops at "12.5".
        iStr = FormatNumber(iDiscountValue, iDiscountDecimal, TriState.True)

        If InStr(1, iStr, ".") > 0 Then
            For ix = 1 To iDiscountDecimal
                If Right(iStr, 1) = "0" Then iStr = Left(iStr, Len(iStr) - 1)
                If Right(iStr, 1) = "." Then Exit For
            Next
            If Right(iStr, 1) = "." Then iStr = Left(iStr, Len(iStr) - 1)
        End If

        ' The markers are put back in a fixed order, so "%" always ends the entry and "@" never
        ' appears with it.
        ValidDiscountText = iTextA & iStr & iTextA2

ExitFunctionLine:
    End Function

    Public Function ValidDiscountTextList(ByVal iDiscountTextList As String, Optional ByVal iDiscountDecimal As Integer = 1) As String
        Dim iDiscountText As String

        Dim iStr As String

        iStr = Trim(iDiscountTextList)
        ValidDiscountTextList = ""
        If iStr <> "" Then
            Dim iArray() As String = Split(iStr, "+")
            For i As Long = 0 To UBound(iArray)
                iDiscountText = ValidDiscountText(Trim(iArray(i)), iDiscountDecimal, UBound(iArray) = i)
                If iDiscountText <> "" Then
                    If ValidDiscountTextList = "" Then
                        ValidDiscountTextList = iDiscountText
                    Else
                        ValidDiscountTextList = ValidDiscountTextList & " +" & iDiscountText
                    End If
                End If
            Next
        End If

        ValidDiscountTextList = Replace(ValidDiscountTextList, " ", "")
    End Function
#End Region


End Class
