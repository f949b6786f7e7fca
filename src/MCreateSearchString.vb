''' <summary>
''' Builds a search URL for the public procurement portal zakupki.gov.ru from a query word, which is
''' appended exactly as given. The Lite form is the quick search with a handful of flags. The full
''' form is the extended search with morphology, 500 records a page, results sorted by update date,
''' two fixed regions and a publish-date range.
''' </summary>
Module MCreateSearchString
    ''' <summary>
    ''' The URL is returned as a String inside an Object; sDate and eDate are used only by the
    ''' extended form and default to 1/1/1978.
    ''' </summary>
    Public Function createFindString(ByVal word As String, Optional ByVal region As String = "", Optional ByVal sDate As Date = #1/1/1978#, Optional ByVal eDate As Date = #1/1/1978#, Optional ByVal Lite As Boolean = False) As Object
        Dim Find As String
        If Lite Then
            Find = "http://zakupki.gov.ru/epz/order/quicksearch/search_eis.html?searchString=" & word
            Find &= "&fz44=on"
            Find &= "&fz223=on"
            Find &= "&fz94=on"
            Find &= "&af=on"
            Find &= "&ca=on"
            Find &= "&pc=on"
            Find &= "&pa=on"
        Else
            Find = "http://zakupki.gov.ru/epz/order/extendedsearch/results.html?searchString=" & word

            Find &= "&morphology=on"
            Find &= "&openMode=USE_DEFAULT_PARAMS"
            Find &= "&pageNumber=1"
            Find &= "&sortDirection=false"
            Find &= "&recordsPerPage=_500"
            Find &= "&showLotsInfoHidden=false"
            Find &= "&fz44=on"
            Find &= "&fz223=on"
            Find &= "&fz94=on"
            Find &= "&orderNumber="
            Find &= "&placingWaysList="
            Find &= "&placingWaysList223="
            Find &= "&priceFrom="
            Find &= "&priceTo="
            Find &= "&currencyId="
            Find &= "&participantName="
            ' Mid keeps the first ten characters of the culture-formatted date, which is exactly
            ' the date part when the culture writes dd.MM.yyyy. A shorter format, such as
            ' M/d/yyyy, also lets part of the time slip in.
            Find &= "&publishDateFrom=" & Mid(sDate.Date.ToString, 1, 10)
            Find &= "&publishDateTo=" & Mid(eDate.Date.ToString, 1, 10)
            Find &= "&updateDateFrom="
            Find &= "&updateDateTo="
            Find &= "&customerTitle="
            Find &= "&customerCode="
            Find &= "&customerFz94id="
            Find &= "&customerFz223id="
            Find &= "&customerInn="
            Find &= "&agencyTitle="
            Find &= "&agencyCode="
            Find &= "&agencyFz94id="
            Find &= "&agencyFz223id="
            Find &= "&agencyInn="
            Find &= "&districts="
            ' The same two region codes are sent as single flags and again as one list, where %2C
            ' is an encoded comma.
            Find &= "&region_regions_5277335=region_regions_5277335"
            Find &= "&region_regions_5277327=region_regions_5277327"
            Find &= "&regions=5277335%2C5277327"
            Find &= "&af=on"
            Find &= "&ca=on"
            Find &= "&pc=on"
            Find &= "&pa=on"
            Find &= "&deliveryAddress="
            Find &= "&orderIKZInputNameYear="
            Find &= "&orderIKZInputNameIkz="
            Find &= "&orderIKZInputNameNumPZ="
            Find &= "&orderIKZInputNameNumPGZ="
            Find &= "&orderIKZInputNameOkpd2="
            Find &= "&orderIKZInputNameKvr="
            Find &= "&sortBy=UPDATE_DATE"
        End If

        Return Find
    End Function
End Module
