' Reads procurement notices and result protocols as text and turns them into the record types of
' MPublicVars, in two regimes: ZakazType 1 and ZakazType 2, each with its own node names. Every
' field is pulled by passing a path of node names to MOtherFunct.getFrazaInStr, and nested
' fragments are cut out first so that later lookups run on the smaller text. List readers step an
' index n upward and stop at the first entry whose key field comes back empty, returning 1-based
' arrays whose slot 0 stays empty. The same readers feed folder indexing, linking notices to
' protocols, choosing a winning bid and merging notices into the MAnalitics arrays.
Imports System.IO
Imports System.Runtime.InteropServices.Marshal
Imports Newtonsoft
Module MGetInfoFromFile
    ''' <summary>
    ''' Returns the whole file content with surrounding white space trimmed. A missing file, an
    ''' empty file and a read error all give "", so callers treat "" as nothing to parse. Read
    ''' errors are passed to MError.TakeError instead of being thrown.
    ''' </summary>
    Public Function LoadTextFromFile(ByVal FileName As String) As String
        Dim res As String = ""
        Try
            If My.Computer.FileSystem.FileExists(FileName) Then
                Dim fstr As New System.IO.StreamReader(FileName)
                Dim s As String = ""
                s = fstr.ReadToEnd
                fstr.Close()
                ' Trimming here lets callers test the result against "" even when the file holds
                ' only white space or line breaks.
                res = Trim(s)
            End If
        Catch ex As Exception
            MError.TakeError(ex, False)
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Creates the folder if needed and writes text plus a line break to path &amp; FileName. The
    ''' two are joined with no separator, so path must end with one. Returns True only after Close
    ''' succeeds; on any error the function result keeps its default of False and the error goes to
    ''' MError.TakeError.
    ''' </summary>
    Public Function SaveTextToFile(ByVal path As String, ByVal FileName As String, ByVal text As String) As Boolean
        Try
            If My.Computer.FileSystem.DirectoryExists(path) = False Then
                My.Computer.FileSystem.CreateDirectory(path)
            End If
            ' Create a file to write to.
            Dim sw As StreamWriter = File.CreateText(path & FileName)
            sw.WriteLine(text)
            sw.Flush()
            sw.Close()
            SaveTextToFile = True
        Catch ex As Exception
            MError.TakeError(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Classifies a document by content: 2 when the text contains "223fz" anywhere, otherwise 1. No
    ''' other value is returned, so text of any other kind counts as regime 1. ByRef is not needed,
    ''' because html is only read.
    ''' </summary>
    Public Function getzakaztype(ByRef html As String) As Integer
        getzakaztype = 1
        If InStr(html, "223fz") > 0 Then getzakaztype = 2
    End Function


    ''' <summary>
    ''' Fills cr from a notice given as text or as a file name, and returns True only when a whole
    ''' regime 1 or regime 2 branch completes. A cancellation notice returns False after filling the
    ''' header fields. With onlyTitle, regime 2 stops after the header and dates, while regime 1
    ''' always parses in full. A ZakazType other than 1 or 2 leaves the return value False.
    ''' Exceptions go to MError.TakeError, and the fields filled before the failure stay in cr.
    ''' </summary>
    Public Function GetNotifiCationInfo(ByRef cr As MPublicVars.KonkursRec, Optional ByVal FileName As String = "", Optional ByVal html As String = "", Optional ByVal onlyTitle As Boolean = False) As Boolean
        GetNotifiCationInfo = False
        Dim frs As String = ""
        ' Text passed in html takes priority over FileName. With neither, or with an unreadable or
        ' empty file, the function returns False before cr is touched.
        If html = "" Then
            If FileName <> "" Then
                html = LoadTextFromFile(FileName)
                If html = "" Then Exit Function
            Else
                Exit Function
            End If
        End If

        ' ManualStatus and UserWasSawTheResult are reset on every parse, so reparsing a notice
        ' discards any status set earlier. Further down, only a single-supplier procedure sets
        ' ManualStatus to -1.
        cr.ManualStatus = 0 'Initialization
        cr.UserWasSawTheResult = False
        ' A type preset by the caller is kept. Create_Dir_IndexFile, for example, presets it from
        ' the folder path, and content detection is used only when the type is still 0 or less.
        If cr.ZakazType < 1 Then cr.ZakazType = getzakaztype(html)
        cr.TmpNotifyFileFullName = FileName

        Try
            ' Regime 1 reads unprefixed node names. The contact, procedure and lot data are first
            ' cut out as fragments, and the detail lookups then run inside those fragments.
            If cr.ZakazType = 1 Then
                cr.ReestrNum = MOtherFunct.getFrazaInStr(html, New String() {"purchaseNumber"})
                cr.urloos = MOtherFunct.getFrazaInStr(html, New String() {"href"})
                cr.DatePublication = MOtherFunct.CDate_(MOtherFunct.getFrazaInStr(html, New String() {"docPublishDate"}))
                cr.PrintFormUrl = MOtherFunct.getFrazaInStr(html, New String() {"printForm", "url"})

                ' A cancellation is recognised by the presence of this element name anywhere in
                ' the text. Only the reason is read, and the function returns False with
                ' everything after this point left unparsed.
                cr.cancelled = InStr(html, "ns2:fcsNotificationCancel") > 0
                If cr.cancelled Then
                    cr.cancelReason = MOtherFunct.getFrazaInStr(html, New String() {"addInfo"})
                    Exit Function
                End If

                cr.purchaseObjectInfo = MOtherFunct.getFrazaInStr(html, New String() {"purchaseObjectInfo"})
                cr.customer = GetOrgData(html, New String() {"purchaseResponsible", "responsibleOrg"}, 1)
                cr.customer.IsCustomer = True


                Dim frs_contact As String
                Dim p As MPublicVars.PersonRec = Nothing
                ' Contact fields are looked up inside the responsibleInfo fragment only, so
                ' contactPerson names elsewhere in the document cannot be picked up. An empty
                ' fragment leaves every contact field empty.
                frs_contact = MOtherFunct.getFrazaInStr(html, New String() {"responsibleInfo"})
                p.FirstName = MOtherFunct.getFrazaInStr(frs_contact, New String() {"contactPerson", "firstName"})
                p.SecondName = MOtherFunct.getFrazaInStr(frs_contact, New String() {"contactPerson", "lastName"})
                p.MiddleName = MOtherFunct.getFrazaInStr(frs_contact, New String() {"contactPerson", "middleName"})
                p.Phone = MOtherFunct.getFrazaInStr(frs_contact, New String() {"contactPhone"})
                p.Email = MOtherFunct.getFrazaInStr(frs_contact, New String() {"contactEMail"})
                p.Doljnost = ""
                cr.Contact = p

                cr.PlacingWay.Name = MOtherFunct.getFrazaInStr(html, New String() {"placingWay", "name"})
                cr.PlacingWay.Code = MOtherFunct.getFrazaInStr(html, New String() {"placingWay", "code"})
                Dim e As New MPublicVars.ETPRec
                e.name = MOtherFunct.getFrazaInStr(html, New String() {"ETP", "name"})
                e.URL = MOtherFunct.getFrazaInStr(html, New String() {"ETP", "url"})
                e.code = MOtherFunct.getFrazaInStr(html, New String() {"ETP", "code"})
                cr.ETP = e

                ' Single-supplier status comes from a substring test on the placing-way name,
                ' matched with case as stored. The flag also marks the notice with ManualStatus -1
                ' and copies the publication date into the three procedure dates.
                cr.KonkursForOneSupplier = (InStr(cr.PlacingWay.Name, "ЕДИНСТВЕННОГО") <> 0)
                If (cr.KonkursForOneSupplier) Then cr.ManualStatus = -1

                If cr.KonkursForOneSupplier Then
                    cr.DateX = cr.DatePublication
                    cr.DateStartPodachiZayavok = cr.DatePublication
                    cr.DateEndPodachiZayavok = cr.DatePublication
                End If

                Dim dd As MPublicVars.documentationDeliveryRec
                Dim frs_proc As String
                ' The procedure fragment supplies both the collection period, stored as
                ' ProcedureInfo and as the start and end of the submission window, and the bidding
                ' date stored in DateX. DateLastChange is set to Nothing because regime 1 reads no
                ' modification date.
                frs_proc = MOtherFunct.getFrazaInStr(html, New String() {"procedureInfo"})

                dd.deliveryStartDateTime = MOtherFunct.CDate_(MOtherFunct.getFrazaInStr(frs_proc, New String() {"collecting", "startDate"}))
                dd.deliveryEndDateTime = MOtherFunct.CDate_(MOtherFunct.getFrazaInStr(frs_proc, New String() {"collecting", "endDate"}))
                dd.place = MOtherFunct.getFrazaInStr(frs_proc, New String() {"collecting", "place"})
                dd.procedure = MOtherFunct.getFrazaInStr(frs_proc, New String() {"collecting", "order"})
                cr.ProcedureInfo = dd

                cr.DateStartPodachiZayavok = dd.deliveryStartDateTime
                cr.DateLastChange = Nothing
                cr.DateEndPodachiZayavok = dd.deliveryEndDateTime
                cr.DateX = MOtherFunct.CDate_(MOtherFunct.getFrazaInStr(frs_proc, New String() {"bidding", "date"}))

                ' Regime 1 has a single lot, taken from the first "lot" fragment. The same
                ' fragment is reused below as the source of the customer requirements and
                ' restrictions.
                frs = MOtherFunct.getFrazaInStr(html, New String() {"lot"})
                cr.Lots = getLots(frs, 1)
                ' getLots in regime 1 always returns slot 1, so the index is valid here. The items
                ' come from the purchaseObjects section of the whole document, not from the lot
                ' fragment.
                cr.Lots(1).LotItems = getLotItems(MOtherFunct.getFrazaInStr(html, New String() {"purchaseObjects"}), 1)
                ' A price already in cr is kept; only a zero price is rebuilt as the sum of the
                ' lot prices. Example: lots at 1000 and 250.5 give 1250.5. With no lots, UBound is
                ' 0, the loop does not run and the price stays 0.
                If cr.maxPrice = 0 Then
                    Dim tmpmaxprice As Double = 0
                    For i = 1 To UBound(cr.Lots)
                        tmpmaxprice += cr.Lots(i).maxPrice
                    Next
                    cr.maxPrice = tmpmaxprice
                End If

                Dim customerRequirement, restrictInfo, restrictForeignsInfo, requirements As String
                customerRequirement = MOtherFunct.getFrazaInStr(frs, New String() {"customerRequirements", "customerRequirement"})
                restrictInfo = MOtherFunct.getFrazaInStr(frs, New String() {"restrictInfo"})
                restrictForeignsInfo = MOtherFunct.getFrazaInStr(frs, New String() {"restrictForeignsInfo"})
                requirements = MOtherFunct.getFrazaInStr(frs, New String() {"requirements"})

                ' getCustomerRequirements returns a fresh record, so the restriction texts and
                ' additional requirements must be assigned after this line or they would be
                ' overwritten.
                cr.customerRequirement = MGetInfoFromFile.getCustomerRequirements(customerRequirement)
                cr.customerRequirement.restrictInfo = restrictInfo
                cr.customerRequirement.restrictForeignsInfo = restrictForeignsInfo
                cr.customerRequirement.AdditionalRequirenments = getAdditionalRequirement(requirements)

                cr.attachments = getAttachments(MOtherFunct.getFrazaInStr(html, New String() {"attachments"}), 1)

                GetNotifiCationInfo = True
            End If


            ' Regime 2 reads "ns2:"-prefixed names from the whole document. It clears id, NID and
            ' PrintFormUrl because this format supplies none of them.
            If cr.ZakazType = 2 Then
                cr.id = ""
                cr.ReestrNum = MOtherFunct.getFrazaInStr(html, New String() {"ns2:registrationNumber"})
                cr.urloos = MOtherFunct.getFrazaInStr(html, New String() {"ns2:urlOOS"})
                cr.purchaseObjectInfo = MOtherFunct.getFrazaInStr(html, New String() {"ns2:name"})
                cr.NID = ""
                cr.PrintFormUrl = ""

                cr.customer = GetOrgData(html, New String() {"ns2:customer", "mainInfo"}, 2)

                cr.customer.IsCustomer = True
                cr.PlacingWay.Code = MOtherFunct.getFrazaInStr(html, New String() {"ns2:purchaseMethodCode"})
                cr.PlacingWay.Name = MOtherFunct.getFrazaInStr(html, New String() {"ns2:purchaseCodeName"})

                ' The placing-way name is upper-cased before the substring test, so in this regime
                ' the single-supplier match ignores case.
                cr.KonkursForOneSupplier = (InStr(UCase(cr.PlacingWay.Name), "ЕДИНСТВЕННОГО") <> 0)
                If cr.KonkursForOneSupplier Then cr.ManualStatus = -1
                cr.DatePublication = MOtherFunct.CDate_(MOtherFunct.getFrazaInStr(html, New String() {"ns2:publicationDateTime"}))
                ' The publication date-time is also used as the start of the submission window,
                ' because this regime reads no separate start field.
                cr.DateStartPodachiZayavok = MOtherFunct.CDate_(MOtherFunct.getFrazaInStr(html, New String() {"ns2:publicationDateTime"}))
                cr.DateLastChange = MOtherFunct.CDate_(MOtherFunct.getFrazaInStr(html, New String() {"ns2:modificationDate"}))
                cr.DateEndPodachiZayavok = MOtherFunct.CDate_(MOtherFunct.getFrazaInStr(html, New String() {"ns2:submissionCloseDateTime"}))
                cr.DateX = MOtherFunct.CDate_(MOtherFunct.getFrazaInStr(html, New String() {"ns2:quotationExaminationTime"}))

                If cr.KonkursForOneSupplier Then
                    cr.DateX = cr.DatePublication
                    cr.DateStartPodachiZayavok = cr.DatePublication
                    cr.DateEndPodachiZayavok = cr.DatePublication
                End If
                ' Title mode stops after the registration number, links, customer, placing way and
                ' dates. That is enough for Create_Dir_IndexFile, which needs only ReestrNum and
                ' the customer INN.
                If onlyTitle Then
                    GetNotifiCationInfo = True
                    Exit Function
                End If
                cr.urlVSRZ = MOtherFunct.getFrazaInStr(html, New String() {"ns2:urlVSRZ"})

                ' The placer and the contact's organization are read through the same regime 2
                ' organization layout as the customer.
                cr.placer = GetOrgData(html, New String() {"ns2:placer", "mainInfo"}, 2)
                cr.placer.IsCustomer = True

                Dim p As MPublicVars.PersonRec
                p.FirstName = MOtherFunct.getFrazaInStr(html, New String() {"ns2:contact", "firstName"})
                p.SecondName = MOtherFunct.getFrazaInStr(html, New String() {"ns2:contact", "lastName"})
                p.MiddleName = MOtherFunct.getFrazaInStr(html, New String() {"ns2:contact", "middleName"})
                p.Phone = MOtherFunct.getFrazaInStr(html, New String() {"ns2:contact", "phone"})
                p.Email = MOtherFunct.getFrazaInStr(html, New String() {"ns2:contact", "email"})
                p.Doljnost = ""
                p.Organization = GetOrgData(html, New String() {"ns2:contact", "organization", "mainInfo"}, 2)
                cr.Contact = p

                Dim dd As MPublicVars.documentationDeliveryRec
                dd.deliveryStartDateTime = MOtherFunct.CDate_(MOtherFunct.getFrazaInStr(html, New String() {"ns2:documentationDelivery", "deliveryStartDateTime"}))
                dd.deliveryEndDateTime = MOtherFunct.CDate_(MOtherFunct.getFrazaInStr(html, New String() {"ns2:documentationDelivery", "deliveryEndDateTime"}))
                dd.place = MOtherFunct.getFrazaInStr(html, New String() {"ns2:documentationDelivery", "place"})
                dd.procedure = MOtherFunct.getFrazaInStr(html, New String() {"ns2:documentationDelivery", "procedure"})
                cr.documentationDelivery = dd

                cr.status = MOtherFunct.getFrazaInStr(html, New String() {"ns2:status"})
                cr.version = MOtherFunct.getFrazaInStr(html, New String() {"ns2:version"})
                cr.notDishonest = MOtherFunct.CBool_(MOtherFunct.getFrazaInStr(html, New String() {"notDishonest"}))
                cr.attachments = getAttachments(MOtherFunct.getFrazaInStr(html, New String() {"ns2:attachments"}), 2)
                Dim e As New MPublicVars.ETPRec
                e.name = MOtherFunct.getFrazaInStr(html, New String() {"ns2:electronicPlaceInfo", "name"})
                e.URL = MOtherFunct.getFrazaInStr(html, New String() {"ns2:electronicPlaceInfo", "url"})
                e.code = MOtherFunct.getFrazaInStr(html, New String() {"ns2:electronicPlaceInfo", "code"})
                cr.ETP = e


                ' Lots are read from the ns2:lots section, and each lot carries its own items. As
                ' in regime 1, the total maximum price is summed only when cr.maxPrice is still 0.
                cr.Lots = getLots(MOtherFunct.getFrazaInStr(html, New String() {"ns2:lots"}), 2)
                If cr.maxPrice = 0 Then
                    Dim tmpmaxprice As Double = 0
                    For i = 1 To UBound(cr.Lots)
                        tmpmaxprice += cr.Lots(i).maxPrice
                    Next
                    cr.maxPrice = tmpmaxprice
                End If
                GetNotifiCationInfo = True

            End If

        Catch ex As Exception
            ' Errors are logged without being rethrown. The return value is True only if the
            ' branch reached its final assignment before the error.
            MError.TakeError(ex, False)
        End Try

    End Function

    ''' <summary>
    ''' Collects requirement code and name pairs into a 1-based array. The loop stops at the first n
    ''' whose code is empty, so an entry without a code ends the list even if more follow. Empty
    ''' input gives an array holding only slot 0.
    ''' </summary>
    Public Function getAdditionalRequirement(ByVal atHT_ As String) As MPublicVars.AtomRec()
        Dim ZList(0) As MPublicVars.AtomRec
        Dim pr As MPublicVars.AtomRec
        Dim n As Integer = 1
        Dim b As Boolean = False
        Try

            Do
                b = False
                pr = Nothing
                ' The index array pairs with the node path: n selects which requirement to read,
                ' and 1 selects the first code or name inside it.
                pr.Code = MOtherFunct.getFrazaInStr(atHT_, New String() {"requirement", "code"}, New Integer() {n, 1})
                pr.Name = MOtherFunct.getFrazaInStr(atHT_, New String() {"requirement", "name"}, New Integer() {n, 1})

                If pr.Code <> "" Then
                    Dim u As Integer = UBound(ZList) + 1
                    ReDim Preserve ZList(u)
                    ZList(u) = pr
                    b = True
                End If
                n = n + 1
            Loop Until b = False
        Catch ex As Exception
        Finally
            ' Assigning in Finally means an exception still returns whatever entries were
            ' collected before it, never Nothing.
            getAdditionalRequirement = ZList
        End Try
    End Function

    ''' <summary>
    ''' Reads attachment records into a 1-based array whose slot 0 is empty. zt picks the node
    ''' layout: 1 uses attachment and publishedContentId, and any other value uses document and
    ''' guid, adding a creation date. An entry is kept only when its guid is non-empty, and the
    ''' first empty guid ends the list.
    ''' </summary>
    Public Function getAttachments(ByVal html As String, ByVal zt As Integer) As MPublicVars.FileRec()
        Dim ZList(0) As MPublicVars.FileRec
        Dim pr As MPublicVars.FileRec
        Dim n As Integer = 1
        Dim b As Boolean = False
        Try
            If zt = 1 Then
                Do
                    b = False
                    pr = Nothing
                    pr.guid = MOtherFunct.getFrazaInStr(html, New String() {"attachment", "publishedContentId"}, New Integer() {n, 1})
                    pr.FName = MOtherFunct.getFrazaInStr(html, New String() {"attachment", "fileName"}, New Integer() {n, 1})
                    pr.Description = MOtherFunct.getFrazaInStr(html, New String() {"attachment", "docDescription"}, New Integer() {n, 1})
                    pr.NetPlace = MOtherFunct.getFrazaInStr(html, New String() {"attachment", "url"}, New Integer() {n, 1})
                    If pr.guid <> "" Then
                        Dim u As Integer = UBound(ZList) + 1
                        ReDim Preserve ZList(u)
                        ZList(u) = pr
                        b = True
                    End If
                    n = n + 1
                Loop Until b = False
            Else
                Do
                    b = False
                    pr = Nothing
                    pr.guid = MOtherFunct.getFrazaInStr(html, New String() {"document", "guid"}, New Integer() {n, 1})
                    pr.CreateDate = MOtherFunct.CDate_(MOtherFunct.getFrazaInStr(html, New String() {"document", "createDateTime"}, New Integer() {n, 1}))
                    pr.FName = MOtherFunct.getFrazaInStr(html, New String() {"document", "fileName"}, New Integer() {n, 1})
                    pr.Description = MOtherFunct.getFrazaInStr(html, New String() {"document", "description"}, New Integer() {n, 1})
                    pr.NetPlace = MOtherFunct.getFrazaInStr(html, New String() {"document", "url"}, New Integer() {n, 1})
                    If pr.guid <> "" Then
                        Dim u As Integer = UBound(ZList) + 1
                        ReDim Preserve ZList(u)
                        ZList(u) = pr
                        b = True
                    End If
                    n = n + 1
                Loop Until b = False
            End If


        Catch ex As Exception
        Finally
            ' Returning from Finally keeps partial results on error, and the result is never
            ' Nothing.
            getAttachments = ZList
        End Try
    End Function

    ''' <summary>
    ''' Builds the lot list. With zt 1 there is always exactly one lot, in slot 1, read from the
    ''' whole text passed in. With any other zt, lots are read by index n until one has an empty
    ''' guid.
    ''' </summary>
    Public Function getLots(ByVal html As String, ByVal zt As Integer) As MPublicVars.LotRec()
        Dim LList(0) As MPublicVars.LotRec
        Dim pr As MPublicVars.LotRec
        Dim n As Integer = 1
        Dim b As Boolean = False

        Try
            ' The regime 1 lot has no guid and takes its price, currency, finance source and
            ' quantity flag straight from the lot fragment. Its items are attached by the caller.
            If zt = 1 Then
                pr = Nothing
                pr.guid = ""
                pr.maxPrice = MOtherFunct.CSng_(MOtherFunct.getFrazaInStr(html, New String() {"maxPrice"}))
                pr.Currency.Code = MOtherFunct.getFrazaInStr(html, New String() {"currency", "code"})
                pr.Currency.Name = MOtherFunct.getFrazaInStr(html, New String() {"currency", "name"})
                pr.financeSource = MOtherFunct.getFrazaInStr(html, New String() {"financeSource"})
                pr.quantityUndefined = MOtherFunct.CBool_(MOtherFunct.getFrazaInStr(html, New String() {"quantityUndefined"}))
                ReDim Preserve LList(1)
                LList(1) = pr
            Else

                Do
                    b = False
                    pr = Nothing
                    pr.guid = MOtherFunct.getFrazaInStr(html, New String() {"lot", "guid"}, New Integer() {n, 1})
                    pr.ordinalNumber = MOtherFunct.CInt_(MOtherFunct.getFrazaInStr(html, New String() {"lot", "ordinalNumber"}, New Integer() {n, 1}))
                    pr.enabled = MOtherFunct.CBool_(MOtherFunct.getFrazaInStr(html, New String() {"lot", "lotEditEnabled"}, New Integer() {n, 1}))
                    pr.subject = MOtherFunct.getFrazaInStr(html, New String() {"lot", "lotData", "subject"}, New Integer() {n, 1, 1})
                    pr.Currency.Code = MOtherFunct.getFrazaInStr(html, New String() {"lot", "lotData", "currency", "code"}, New Integer() {n, 1, 1, 1})
                    pr.Currency.Name = MOtherFunct.getFrazaInStr(html, New String() {"lot", "lotData", "currency", "name"}, New Integer() {n, 1, 1, 1})
                    pr.maxPrice = MOtherFunct.CSng_(MOtherFunct.getFrazaInStr(html, New String() {"lot", "lotData", "initialSum"}, New Integer() {n, 1, 1}))
                    ' When lotData has no initial sum, or it parses as 0, the initialSum directly
                    ' under the lot is tried. Example: an empty lotData initialSum beside a
                    ' lot-level 5000 gives a maxPrice of 5000.
                    If pr.maxPrice = 0 Then pr.maxPrice = MOtherFunct.CSng_(MOtherFunct.getFrazaInStr(html, New String() {"lot", "initialSum"}, New Integer() {n, 1}))

                    pr.deliveryPlace.state = MOtherFunct.getFrazaInStr(html, New String() {"lot", "lotData", "deliveryPlace", "state"}, New Integer() {n, 1, 1, 1})
                    pr.deliveryPlace.Region = MOtherFunct.getFrazaInStr(html, New String() {"lot", "lotData", "deliveryPlace", "region"}, New Integer() {n, 1, 1, 1})
                    pr.deliveryPlace.regionOkato = MOtherFunct.getFrazaInStr(html, New String() {"lot", "lotData", "deliveryPlace", "regionOkato"}, New Integer() {n, 1, 1, 1})
                    pr.deliveryPlace.address = MOtherFunct.getFrazaInStr(html, New String() {"lot", "lotData", "deliveryPlace", "address"}, New Integer() {n, 1, 1, 1})

                    pr.financeSource = MOtherFunct.getFrazaInStr(html, New String() {"lot", "financeSource"}, New Integer() {n, 1})
                    pr.quantityUndefined = MOtherFunct.CBool_(MOtherFunct.getFrazaInStr(html, New String() {"lot", "quantityUndefined"}, New Integer() {n, 1}))

                    pr.forSmallOrMiddle = MOtherFunct.CBool_(MOtherFunct.getFrazaInStr(html, New String() {"lot", "forSmallOrMiddle"}, New Integer() {n, 1}))
                    pr.excludePurchaseFromPlan = MOtherFunct.CBool_(MOtherFunct.getFrazaInStr(html, New String() {"lot", "excludePurchaseFromPlan"}, New Integer() {n, 1}))

                    pr.subcontractorsRequirement = MOtherFunct.CBool_(MOtherFunct.getFrazaInStr(html, New String() {"lot", "subcontractorsRequirement"}, New Integer() {n, 1}))
                    pr.ignoredPurchase = MOtherFunct.CBool_(MOtherFunct.getFrazaInStr(html, New String() {"lot", "ignoredPurchase"}, New Integer() {n, 1}))
                    pr.centralized = MOtherFunct.CBool_(MOtherFunct.getFrazaInStr(html, New String() {"lot", "centralized"}, New Integer() {n, 1}))

                    ' Each lot's items come from its own lotItems fragment, parsed with the regime
                    ' 2 layout.
                    pr.LotItems = getLotItems(MOtherFunct.getFrazaInStr(html, New String() {"lot", "lotItems"}, New Integer() {n, 1}), 2)
                    ' The guid is the end marker for this loop: a lot without one is dropped and
                    ' also stops the scan, even though all its other fields were already read.
                    If pr.guid <> "" Then
                        Dim u As Integer = UBound(LList) + 1
                        ReDim Preserve LList(u)
                        LList(u) = pr
                        b = True
                    End If
                    n = n + 1
                Loop Until b = False
            End If
        Catch ex As Exception
        Finally
            getLots = LList
        End Try
    End Function

    ''' <summary>
    ''' Same loop as getAdditionalRequirement, run over okpd2 entries: a 1-based list of code and
    ''' name pairs that ends at the first empty code.
    ''' </summary>
    Public Function getOKPD223(ByVal atHT_ As String) As MPublicVars.AtomRec()
        Dim ZList(0) As MPublicVars.AtomRec
        Dim pr As MPublicVars.AtomRec
        Dim n As Integer = 1
        Dim b As Boolean = False
        Try

            Do
                b = False
                pr = Nothing
                pr.Code = MOtherFunct.getFrazaInStr(atHT_, New String() {"okpd2", "code"}, New Integer() {n, 1})
                pr.Name = MOtherFunct.getFrazaInStr(atHT_, New String() {"okpd2", "name"}, New Integer() {n, 1})

                If pr.Code <> "" Then
                    Dim u As Integer = UBound(ZList) + 1
                    ReDim Preserve ZList(u)
                    ZList(u) = pr
                    b = True
                End If
                n = n + 1
            Loop Until b = False
        Catch ex As Exception
        Finally
            getOKPD223 = ZList
        End Try
    End Function
    ''' <summary>
    ''' Same loop over okei entries; the list ends at the first empty code, and slot 0 is always
    ''' left empty.
    ''' </summary>
    Public Function getOKEI223(ByVal atHT_ As String) As MPublicVars.AtomRec()
        Dim ZList(0) As MPublicVars.AtomRec
        Dim pr As MPublicVars.AtomRec
        Dim n As Integer = 1
        Dim b As Boolean = False
        Try

            Do
                b = False
                pr = Nothing
                pr.Code = MOtherFunct.getFrazaInStr(atHT_, New String() {"okei", "code"}, New Integer() {n, 1})
                pr.Name = MOtherFunct.getFrazaInStr(atHT_, New String() {"okei", "name"}, New Integer() {n, 1})

                If pr.Code <> "" Then
                    Dim u As Integer = UBound(ZList) + 1
                    ReDim Preserve ZList(u)
                    ZList(u) = pr
                    b = True
                End If
                n = n + 1
            Loop Until b = False
        Catch ex As Exception
        Finally
            getOKEI223 = ZList
        End Try
    End Function

    ''' <summary>
    ''' Reads lot items into a 1-based array. zt 1 cuts out each purchaseObject and keys on the
    ''' name. Any other zt cuts out each lotItem and keys on the guid. The first item whose key is
    ''' empty ends the list.
    ''' </summary>
    Public Function getLotItems(ByVal lotHT_ As String, ByVal zt As Integer) As MPublicVars.LotItemRec()
        Dim LIList(0) As MPublicVars.LotItemRec
        Dim pr As MPublicVars.LotItemRec
        Dim n As Integer = 1
        Dim b As Boolean = False
        Dim t As String
        Try
            If zt = 1 Then
                Do
                    b = False
                    pr = Nothing
                    ' The n-th item fragment is cut out once, and all later lookups run inside it,
                    ' so codes from neighbouring items cannot be mixed in.
                    t = MOtherFunct.getFrazaInStr(lotHT_, New String() {"purchaseObject"}, New Integer() {n})
                    pr.name = MOtherFunct.getFrazaInStr(t, New String() {"name"})
                    pr.guid = ""
                    ' Regime 1 numbers items by their position in the scan, giving 1, 2, 3 and so
                    ' on, because this layout has no ordinal field. Its guid stays empty.
                    pr.ordinalNumber = n
                    pr.okpd2.Code = MOtherFunct.getFrazaInStr(t, New String() {"OKPD2", "code"})
                    pr.okpd2.Name = MOtherFunct.getFrazaInStr(t, New String() {"OKPD2", "name"})
                    pr.okved.Code = MOtherFunct.getFrazaInStr(t, New String() {"OKVED2", "code"})
                    pr.okved.Name = MOtherFunct.getFrazaInStr(t, New String() {"OKVED2", "name"})
                    pr.okei.Code = MOtherFunct.getFrazaInStr(t, New String() {"OKEI", "code"})
                    pr.okei.Name = MOtherFunct.getFrazaInStr(t, New String() {"OKEI", "name"})
                    pr.quantity = MOtherFunct.CSng_(MOtherFunct.getFrazaInStr(t, New String() {"quantity", "value"}))
                    pr.price = MOtherFunct.CSng_(MOtherFunct.getFrazaInStr(t, New String() {"price"}))
                    pr.sum = MOtherFunct.CSng_(MOtherFunct.getFrazaInStr(t, New String() {"sum"}))
                    pr.AdditionalInfo = MOtherFunct.getFrazaInStr(t, New String() {"additionalInfo"})

                    If pr.name <> "" Then
                        Dim u As Integer = UBound(LIList) + 1
                        ReDim Preserve LIList(u)
                        LIList(u) = pr
                        b = True
                    End If
                    n = n + 1
                Loop Until b = False
            Else
                Do
                    b = False
                    pr = Nothing
                    ' Regime 2 reads its own guid and ordinal number and the lowercase classifier
                    ' names, and takes the quantity from qty. Price and sum are not read and stay
                    ' 0.
                    t = MOtherFunct.getFrazaInStr(lotHT_, New String() {"lotItem"}, New Integer() {n})
                    pr.guid = MOtherFunct.getFrazaInStr(t, New String() {"guid"})
                    pr.ordinalNumber = MOtherFunct.CInt_(MOtherFunct.getFrazaInStr(t, New String() {"ordinalNumber"}))
                    pr.okpd2.Code = MOtherFunct.getFrazaInStr(t, New String() {"okpd2", "code"})
                    pr.okpd2.Name = MOtherFunct.getFrazaInStr(t, New String() {"okpd2", "name"})
                    pr.okved.Code = MOtherFunct.getFrazaInStr(t, New String() {"okved2", "code"})
                    pr.okved.Name = MOtherFunct.getFrazaInStr(t, New String() {"okved2", "name"})
                    pr.okei.Code = MOtherFunct.getFrazaInStr(t, New String() {"okei", "code"})
                    pr.okei.Name = MOtherFunct.getFrazaInStr(t, New String() {"okei", "name"})

                    pr.quantity = MOtherFunct.CSng_(MOtherFunct.getFrazaInStr(t, New String() {"qty"}))
                    pr.AdditionalInfo = MOtherFunct.getFrazaInStr(t, New String() {"additionalInfo"})
                    If pr.guid <> "" Then
                        Dim u As Integer = UBound(LIList) + 1
                        ReDim Preserve LIList(u)
                        LIList(u) = pr
                        b = True
                    End If
                    n = n + 1
                Loop Until b = False
            End If


        Catch ex As Exception
        Finally
            getLotItems = LIList
        End Try
    End Function

    ''' <summary>
    ''' Narrows html to the organization block found by the nodes path, then reads the fields for
    ''' regime zt. zt 1 has no short name, so ShortName repeats FullName, and urAddress is taken
    ''' from factAddress. On error the empty record set at the start is returned.
    ''' </summary>
    Public Function GetOrgData(ByVal html As String, ByVal nodes() As String, ByVal zt As Integer) As MPublicVars.OrgRec
        Dim res As MPublicVars.OrgRec = Nothing
        GetOrgData = res
        Try
            ' Every later lookup runs inside this narrowed block, so fullName or inn elsewhere in
            ' the document is not picked up. A path that is not found yields an empty record.
            html = MOtherFunct.getFrazaInStr(html, nodes)

            If zt = 1 Then
                res.FullName = (MOtherFunct.getFrazaInStr(html, New String() {"fullName"}))
                res.PostAddres = (MOtherFunct.getFrazaInStr(html, New String() {"postAddress"}))
                res.urAddress = (MOtherFunct.getFrazaInStr(html, New String() {"factAddress"}))
                res.ShortName = (res.FullName)
                res.inn = (MOtherFunct.getFrazaInStr(html, New String() {"INN"}))
                res.kpp = (MOtherFunct.getFrazaInStr(html, New String() {"KPP"}))
            Else
                res.FullName = (MOtherFunct.getFrazaInStr(html, New String() {"fullName"}))
                res.ShortName = (MOtherFunct.getFrazaInStr(html, New String() {"shortName"}))
                res.urAddress = (MOtherFunct.getFrazaInStr(html, New String() {"legalAddress"}))
                res.PostAddres = (MOtherFunct.getFrazaInStr(html, New String() {"postalAddress"}))
                res.inn = (MOtherFunct.getFrazaInStr(html, New String() {"inn"}))
                res.kpp = (MOtherFunct.getFrazaInStr(html, New String() {"kpp"}))
                res.ogrn = (MOtherFunct.getFrazaInStr(html, New String() {"ogrn"}))
                res.okpo = (MOtherFunct.getFrazaInStr(html, New String() {"okpo"}))
                res.okato = (MOtherFunct.getFrazaInStr(html, New String() {"okato"}))
                res.iko = (MOtherFunct.getFrazaInStr(html, New String() {"iko"}))
            End If
            GetOrgData = res
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Reads a bid participant's organization block, found by the nodes path, into an OrgRec. The
    ''' name goes into ShortName; FullName and the addresses other than PostAddres stay empty. It
    ''' serves both regimes' protocols. An error returns the empty record.
    ''' </summary>
    Public Function GetSupplierInfo223(ByVal html As String, ByVal nodes() As String) As MPublicVars.OrgRec
        Dim res As MPublicVars.OrgRec = Nothing
        GetSupplierInfo223 = res
        Try
            html = MOtherFunct.getFrazaInStr(html, nodes)

            res.ShortName = (MOtherFunct.getFrazaInStr(html, New String() {"name"}))
            res.PostAddres = (MOtherFunct.getFrazaInStr(html, New String() {"address"}))
            res.inn = (MOtherFunct.getFrazaInStr(html, New String() {"inn"}))
            res.kpp = (MOtherFunct.getFrazaInStr(html, New String() {"kpp"}))
            res.ogrn = (MOtherFunct.getFrazaInStr(html, New String() {"ogrn"}))
            res.type = (MOtherFunct.getFrazaInStr(html, New String() {"type"}))

            GetSupplierInfo223 = res
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Reads the customer's identity, price, delivery term, the two guarantee blocks, purchase code
    ''' and first KLADR place. On an exception nothing is assigned, so the caller receives the
    ''' structure's default value.
    ''' </summary>
    Public Function getCustomerRequirements(ByVal ht_ As String) As MPublicVars.customerRequirementRec
        Dim res_ As MPublicVars.customerRequirementRec
        Try

            res_.customerRegNum = MOtherFunct.getFrazaInStr(ht_, New String() {"customer", "regNum"})
            res_.customerFullName = MOtherFunct.getFrazaInStr(ht_, New String() {"customer", "fullName"})
            res_.maxPrice = MOtherFunct.CSng_(MOtherFunct.getFrazaInStr(ht_, New String() {"maxPrice"}))

            res_.deliveryTerm = MOtherFunct.getFrazaInStr(ht_, New String() {"deliveryTerm"})

            res_.applicationGuarantee = getGuaranteeInfo(MOtherFunct.getFrazaInStr(ht_, New String() {"applicationGuarantee"}))
            res_.contractGuarantee = getGuaranteeInfo(MOtherFunct.getFrazaInStr(ht_, New String() {"contractGuarantee"}))
            res_.purchaseCode = MOtherFunct.getFrazaInStr(ht_, New String() {"purchaseCode"})

            Dim klad As String

            ' Only the first kladrPlace is cut out. Its type, code, name and delivery place are
            ' all read from that fragment, so any further places are ignored.
            klad = MOtherFunct.getFrazaInStr(ht_, New String() {"kladrPlaces", "kladrPlace"})
            res_.kladr.kladrType = MOtherFunct.getFrazaInStr(klad, New String() {"kladrType"})
            res_.kladr.kladrCode = MOtherFunct.getFrazaInStr(klad, New String() {"kladrCode"})
            res_.kladr.fullName = MOtherFunct.getFrazaInStr(klad, New String() {"fullName"})
            res_.deliveryPlace = MOtherFunct.getFrazaInStr(klad, New String() {"deliveryPlace"})

            getCustomerRequirements = res_
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Parses amount, part and the account details of a single guarantee fragment. Amounts that
    ''' cannot be converted come back as MOtherFunct.CSng_ returns them.
    ''' </summary>
    Public Function getGuaranteeInfo(ByVal ht_ As String) As MPublicVars.GuaranteeRec
        Dim res_ As MPublicVars.GuaranteeRec
        Try

            res_.amount = MOtherFunct.CSng_(MOtherFunct.getFrazaInStr(ht_, New String() {"amount"}))
            res_.part = MOtherFunct.CSng_(MOtherFunct.getFrazaInStr(ht_, New String() {"part"}))
            res_.procedureInfo = MOtherFunct.getFrazaInStr(ht_, New String() {"procedureInfo"})
            res_.settlementAccount = MOtherFunct.getFrazaInStr(ht_, New String() {"settlementAccount"})
            res_.personalAccount = MOtherFunct.getFrazaInStr(ht_, New String() {"personalAccount"})
            res_.bik = MOtherFunct.getFrazaInStr(ht_, New String() {"bik"})

            getGuaranteeInfo = res_
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Reads name, code and digital code from the first matches in the fragment passed in.
    ''' </summary>
    Public Function getCurrency(ByVal ht_ As String) As MPublicVars.CurrencyRec
        Dim res_ As MPublicVars.CurrencyRec
        Try
            res_.Name = MOtherFunct.getFrazaInStr(ht_, New String() {"name"})
            res_.Code = MOtherFunct.getFrazaInStr(ht_, New String() {"code"})
            res_.DigitalCode = MOtherFunct.getFrazaInStr(ht_, New String() {"digitalCode"})

            getCurrency = res_
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Collects the bids of a regime 2 protocol into a 1-based array with slot 0 empty. Each bid is
    ''' cut out as the n-th ns2:application fragment, and its fields are read inside it. The list
    ''' ends at the first bid with an empty application number.
    ''' </summary>
    Public Function getApplicationItems223(ByVal lotHT_ As String) As MPublicVars.ApplicationRec()
        Dim APList(0) As MPublicVars.ApplicationRec
        Dim pr As MPublicVars.ApplicationRec
        Dim n As Integer = 1
        Dim b As Boolean = False
        Try

            Do
                b = False
                pr = Nothing
                Dim t As String = MOtherFunct.getFrazaInStr(lotHT_, New String() {"ns2:application"}, New Integer() {n})
                pr.applicationDate = MOtherFunct.CDate_(MOtherFunct.getFrazaInStr(t, New String() {"ns2:applicationDate"}))
                pr.applicationNumber = MOtherFunct.getFrazaInStr(t, New String() {"ns2:applicationNumber"})
                pr.notDishonest = MOtherFunct.CBool_(MOtherFunct.getFrazaInStr(t, New String() {"ns2:notDishonest"}))
                pr.provider = MOtherFunct.CBool_(MOtherFunct.getFrazaInStr(t, New String() {"ns2:provider"}))

                pr.org = GetSupplierInfo223(t, New String() {"ns2:supplierInfo"})

                ' A bid without an INN under supplierInfo is read again from participantInfo, so a
                ' bid can be identified by either block. If both lack an INN, the second read is
                ' kept.
                If pr.org.inn = "" Then pr.org = GetSupplierInfo223(t, New String() {"ns2:participantInfo"})

                pr.Price = MOtherFunct.CSng_(MOtherFunct.getFrazaInStr(t, New String() {"ns2:price"}))
                pr.LastPrice = MOtherFunct.CSng_(MOtherFunct.getFrazaInStr(t, New String() {"ns2:lastPrice"}))

                ' The currency is read from the whole bid fragment rather than from a named
                ' currency block.
                pr.currency = getCurrency(t)

                pr.accepted = MOtherFunct.getFrazaInStr(t, New String() {"ns2:accepted"})
                pr.winnerIndication = MOtherFunct.getFrazaInStr(t, New String() {"ns2:winnerIndication"})

                ' The application number, not the organization, decides whether a bid is kept and
                ' whether scanning goes on.
                If pr.applicationNumber <> "" Then
                    Dim u As Integer = UBound(APList) + 1
                    ReDim Preserve APList(u)
                    APList(u) = pr
                    b = True
                End If
                n = n + 1
            Loop Until b = False
        Catch ex As Exception
        Finally
            getApplicationItems223 = APList
        End Try
    End Function

    ''' <summary>
    ''' Parses a protocol given as text or as a file name into rr and returns its registration
    ''' number, or "" when there is no input or the number is not found. Regime 1 is delegated to
    ''' GetProtocolInfo44. Regime 2 fills the bids and then, unless onlyTitle is set, the
    ''' cancellation, dates, status and attachments. All exceptions are swallowed, leaving whatever
    ''' was already filled.
    ''' </summary>
    Public Function GetProtocolInfo(ByRef rr As MPublicVars.ResultRec, ByVal zakaztype As Integer, Optional ByVal ProtocolFileName As String = "", Optional ByVal ProtocolStr As String = "", Optional ByVal onlyTitle As Boolean = False) As String
        GetProtocolInfo = ""
        Try

            ' Protocol text passed in takes priority. It is trimmed first, so text made only of
            ' white space falls back to reading the file.
            Dim s As String = Trim(ProtocolStr)
            If s = "" Then
                If ProtocolFileName <> "" Then
                    s = LoadTextFromFile(ProtocolFileName)
                Else
                    Exit Function
                End If
            End If
            If s = "" Then Exit Function

            ' As with notices, a zakaztype of 0 or less means the regime is detected from content.
            ' Create_Dir_IndexFile always passes 0 here.
            If zakaztype < 1 Then zakaztype = getzakaztype(s)
            If zakaztype = 1 Then
                rr.TmpProtFileFullName = ProtocolFileName
                ' The number is found through the regime 1 reader. That reader does not touch
                ' TmpProtFileFullName, so the file name is recorded here before the call.
                rr.ReestrNum = GetProtocolInfo44(rr, "", s)
                GetProtocolInfo = rr.ReestrNum
            Else
                rr.TmpProtFileFullName = ProtocolFileName
                rr.ReestrNum = MOtherFunct.getFrazaInStr(s, New String() {"ns2:registrationNumber"})

                GetProtocolInfo = rr.ReestrNum
                rr.GUIDE = MOtherFunct.getFrazaInStr(s, New String() {"ns2:purchaseProtocolData", "ns2:guide"})

                rr.Zayavki = getApplicationItems223(MOtherFunct.getFrazaInStr(s, New String() {"ns2:protocolLotApplications"}))
                ' Title mode keeps the registration number, GUID and bids. That is what
                ' MOtherFunct.getAllSupInn is given when Create_Dir_IndexFile indexes protocols.
                If onlyTitle Then Exit Function

                ' Cancellation is detected by the element name being present. The else branch
                ' resets the three cancellation fields, so reusing rr for another protocol cannot
                ' keep a stale cancellation.
                If InStr(s, "ns2:protocolCancellationData") <> 0 Then
                    rr.Canceled = True
                    rr.cancellationDate = MOtherFunct.CDate_(MOtherFunct.getFrazaInStr(s, New String() {"ns2:cancellationDate"}))
                    rr.сancellationReason = MOtherFunct.getFrazaInStr(s, New String() {"ns2:сancellationReason"})
                Else
                    rr.Canceled = False
                    rr.cancellationDate = Nothing
                    rr.сancellationReason = ""
                End If


                rr.urloos = MOtherFunct.getFrazaInStr(s, New String() {"ns2:urlOOS"})
                rr.createDate = MOtherFunct.CDate_(MOtherFunct.getFrazaInStr(s, New String() {"ns2:createDateTime"}))
                rr.publicationDate = MOtherFunct.CDate_(MOtherFunct.getFrazaInStr(s, New String() {"ns2:publicationDateTime"}))
                rr.status = MOtherFunct.getFrazaInStr(s, New String() {"ns2:status"})
                rr.version = MOtherFunct.getFrazaInStr(s, New String() {"ns2:version"})
                rr.modificationDescription = MOtherFunct.getFrazaInStr(s, New String() {"ns2:modificationDescription"})
                rr.missedContest = MOtherFunct.CBool_(MOtherFunct.getFrazaInStr(s, New String() {"ns2:missedContest"}))
                rr.missedReason = MOtherFunct.getFrazaInStr(s, New String() {"ns2:missedReason"})
                rr.type = MOtherFunct.getFrazaInStr(s, New String() {"ns2:type"})
                rr.typeName = MOtherFunct.getFrazaInStr(s, New String() {"ns2:typeName"})
                rr.procedureDate = MOtherFunct.CDate_(MOtherFunct.getFrazaInStr(s, New String() {"ns2:procedureDate"}))
                rr.procedurePlace = MOtherFunct.getFrazaInStr(s, New String() {"ns2:procedurePlace"})


                rr.attachments = getAttachments(MOtherFunct.getFrazaInStr(s, New String() {"ns2:attachments"}), 2)


            End If

        Catch ex As Exception

        Finally

        End Try
    End Function

    ''' <summary>
    ''' Regime-1 protocol reader. Returns the registration number and fills the bids' prices,
    ''' bidders and winner marks, which the participant data sets need as with 223-FZ.
    ''' </summary>
    Public Function GetProtocolInfo44(ByRef rr As MPublicVars.ResultRec, Optional ByVal ProtocolFileName As String = "", Optional ByVal ProtocolStr As String = "") As String
        ' The return value is set to the registration number before the bids are parsed, so it
        ' survives any failure while reading them.
        GetProtocolInfo44 = ""
        Dim s As String = Trim(ProtocolStr)
        If s = "" Then
            If ProtocolFileName <> "" Then
                s = LoadTextFromFile(ProtocolFileName)
            Else
                Exit Function
            End If
        End If
        If s = "" Then Exit Function

        GetProtocolInfo44 = MOtherFunct.getFrazaInStr(s, New String() {"ns2:registrationNumber"})

        Dim SupplierFStartFlag As String
        Dim Applications As String
        Dim bidFragments() As String
        ' getAllTextFarmes cuts the applications block into pieces at this start marker, leading
        ' space included. Pieces from index 1 are treated as bids.
        SupplierFStartFlag = " <application>"
        Applications = MOtherFunct.getFrazaInStr(s, New String() {"<applications>"})
        bidFragments = MOtherFunct.getAllTextFarmes(Applications, SupplierFStartFlag)
        ' Zayavki is sized to match the fragment array, so bid j lines up with fragment j and slot
        ' 0 remains the empty slot the other readers also leave.
        ReDim rr.Zayavki(UBound(bidFragments))
        For j = 1 To UBound(bidFragments)
            ' Each bid is read under its own Try, so one unreadable bid leaves its slot at default
            ' values and the loop moves on to the next.
            Try
                rr.Zayavki(j).Price = MOtherFunct.CSng_(MOtherFunct.getFrazaInStr(bidFragments(j), New String() {"price"}))
                rr.Zayavki(j).org = GetSupplierInfo223(bidFragments(j), New String() {"supplierInfo"})
                rr.Zayavki(j).winnerIndication = MOtherFunct.getFrazaInStr(bidFragments(j), New String() {"winnerIndication"})
            Catch ex As Exception

            End Try
        Next

    End Function


    ''' <summary>
    ''' Replaces a few HTML entities in s with the characters they stand for. Other entities are
    ''' dropped. Example: "a&amp;lt;b&amp;amp;c" becomes "a&lt;bc". The result is built up one
    ''' character at a time, so an error ends the loop and returns what was built so far.
    ''' </summary>
    Public Function TransformHTML(ByVal s As String) As String
        TransformHTML = ""
        Dim Ch, T As String

        Dim n As Integer = 1
        Try
            Do While n <= Len(s)
                Ch = Mid(s, n, 1)
                ' After "&", the characters up to the next ";" or the end of the text are gathered
                ' into T. The outer n + 1 then skips the ";", so the semicolon never reaches the
                ' output.
                If Ch = "&" Then
                    n = n + 1
                    T = Ch
                    Ch = ""
                    Do
                        If n > Len(s) Then Exit Do
                        If Mid(s, n, 1) = ";" Then Exit Do
                        T = T & Mid(s, n, 1)
                        n = n + 1
                    Loop
                    ' Matching is exact and case-sensitive against T, which still lacks the ";". A
                    ' name not listed leaves Ch empty, so the whole entity disappears from the
                    ' output.
                    If T = "&lt" Then Ch = "<"
                    If T = "&gt" Then Ch = ">"
                    If T = "&#034" Then Ch = Chr(34)
                    If T = "&quot" Then Ch = Chr(34)
                    If T = "&nbsp" Then Ch = " "
                End If
                TransformHTML = TransformHTML & Ch
                n = n + 1
            Loop
        Catch ex As Exception

        End Try
    End Function


    ''' <summary>
    ''' Exports one notice, chosen by analytics list lid and notice kid, into a folder under DPath
    ''' named by its registration number. The notice's WorkDir folder is copied there, overwriting
    ''' existing files, and an Info.txt with the number and page addresses is added. Nothing here
    ''' catches errors, so any failure reaches the caller.
    ''' </summary>
    Public Sub CopyKonkursInfo(ByVal DPath As String, ByVal kid As Integer, ByVal lid As Integer)
        Dim NDir As String = DPath & "\" & MAnalitics.Analitics_Arrays(lid).Konkursi(kid).ReestrNum

        My.Computer.FileSystem.CreateDirectory(NDir)
        ' The source folder is MPublicVars.WorkDir joined directly to the number, so WorkDir must
        ' end with a separator.
        My.Computer.FileSystem.CopyDirectory(MPublicVars.WorkDir & MAnalitics.Analitics_Arrays(lid).Konkursi(kid).ReestrNum, NDir, True)

        Dim sw As StreamWriter = File.CreateText(NDir & "\Info.txt")

        sw.WriteLine("Реестровый номер:")
        sw.WriteLine(MAnalitics.Analitics_Arrays(lid).Konkursi(kid).ReestrNum)
        sw.WriteLine("Адрес страницы извещения:")
        ' The notice page address depends on ZakazType, and both web addresses are built from NID.
        ' Type 3 and unknown types get fixed placeholder text instead of an address.
        Select Case MAnalitics.Analitics_Arrays(lid).Konkursi(kid).ZakazType
            Case 1
                sw.WriteLine("http://zakupki.gov.ru/epz/order/notice/printForm/view.html?printFormId=" & MAnalitics.Analitics_Arrays(lid).Konkursi(kid).NID)
            Case 2
                sw.WriteLine("http://zakupki.gov.ru/223/purchase/public/notification/print-form/show.html?noticeId=" & MAnalitics.Analitics_Arrays(lid).Konkursi(kid).NID & "&epz=true")
            Case 3
                sw.WriteLine("в разработке")
            Case Else
                sw.WriteLine("не известно")
        End Select

        sw.WriteLine("Адрес страницы сведений о заказе:")
        Select Case MAnalitics.Analitics_Arrays(lid).Konkursi(kid).ZakazType

            Case 1
                sw.WriteLine("в разработке")
            Case 2
                sw.WriteLine("http://zakupki.gov.ru/pgz/public/action/orders/info/commission_work_result/show?notificationId=" & MAnalitics.Analitics_Arrays(lid).Konkursi(kid).NID)
            Case 3
                sw.WriteLine("в разработке")
            Case Else
                sw.WriteLine("не известно")
        End Select


        sw.WriteLine()


        sw.Flush()
        sw.Close()
    End Sub


    ''' <summary>
    ''' Scans the top-level folders of MPublicVars.WorkDir and loads each one that holds
    ''' konkurs.info or Notification.info. A folder whose path does not equal WorkDir &amp;
    ''' ReestrNum is deleted with all its contents. Any error ends the scan silently.
    ''' </summary>
    Public Sub loadRecentKonkursi(ByVal visualMode As Boolean)
        Dim krec As New MPublicVars.KonkursRec
        Dim arr As System.Collections.ObjectModel.ReadOnlyCollection(Of String)

        Try

            arr = My.Computer.FileSystem.GetDirectories(MPublicVars.WorkDir, FileIO.SearchOption.SearchTopLevelOnly)
            For Each konkDir As String In arr

                Dim fj As String = konkDir & "\konkurs.info"
                Dim fn As String = konkDir & "\" & "Notification.info"

                If My.Computer.FileSystem.FileExists(fj) Or My.Computer.FileSystem.FileExists(fn) Then

                    MParams.LoadKonkursInfo(krec, konkDir & "\", False, False)
                    ' The comparison is an exact string match against WorkDir & ReestrNum. A
                    ' folder named differently, or a load that leaves ReestrNum empty, therefore
                    ' leads to the folder being deleted.
                    If MPublicVars.WorkDir & krec.ReestrNum <> konkDir Then
                        My.Computer.FileSystem.DeleteDirectory(konkDir, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    End If

                    If krec.ManualStatus <> 0 Or FParams.CBShowNotInterest.Checked Then
                        Dim f As Boolean = False
                        f = krec.NID = ""

                    End If
                End If

                ' When only Notification.info exists and an NID is known, the record is saved
                ' through MParams.SaveKonkursInfo.
                If (Not My.Computer.FileSystem.FileExists(fj)) Then
                    If krec.NID <> "" Then MParams.SaveKonkursInfo(krec)
                End If
                ' Sleep(0) yields the rest of the time slice to other threads between folders
                ' without adding any delay.
                Threading.Thread.Sleep(0)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the index of the *.xml files in dir: file name, registration number and INN for each
    ''' notice or protocol found, saved through MFileFunction.SaveIndexFile. Unless rewrite is set,
    ''' it runs only when dir has no DirIndex.info, and dir must end with a separator. Returns True
    ''' only after the index is saved.
    ''' </summary>
    Public Function Create_Dir_IndexFile(ByVal dir As String, Optional ByVal rewrite As Boolean = True) As Boolean
        Dim CurIAinfo(0) As MAnalitics.IndexInfoRec
        Dim xI As Integer
        Dim xmlFile As String
        Create_Dir_IndexFile = False

        Dim zakaztype As Integer = 0 ' вид архива .... 1-44, 2-223

        ' The regime is taken from the folder path: "\223\" is tested last, so a path containing
        ' both markers counts as regime 2. A path with neither leaves 0, and the parsers then
        ' detect the regime from content.
        If InStr(dir, "\44\") > 0 Then
            zakaztype = 1
        End If
        If InStr(dir, "\223\") > 0 Then zakaztype = 2


        Try

            ' Not binds more tightly than Or, so the index is built when the file is missing or
            ' when rewrite is True. With rewrite False and an index present, nothing happens and
            ' False is returned.
            If Not My.Computer.FileSystem.FileExists(dir + "DirIndex.info") Or rewrite Then
                Dim arr As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(dir, FileIO.SearchOption.SearchTopLevelOnly, "*.xml")
                For Each xmlFile In arr
                    ' Notices are parsed in title mode, which is enough for the registration
                    ' number and the customer INN. A file accepted by both checks adds one entry
                    ' as a notice and another as a protocol.
                    If MFileFunction.ChechForNeededEntry(xmlFile, True, False) Then

                        Dim krec As New MPublicVars.KonkursRec
                        krec.ZakazType = zakaztype
                        If GetNotifiCationInfo(krec, xmlFile, "", True) Then
                            xI = UBound(CurIAinfo) + 1
                            ReDim Preserve CurIAinfo(xI)
                            CurIAinfo(xI).FileName = My.Computer.FileSystem.GetName(xmlFile)
                            CurIAinfo(xI).RN = krec.ReestrNum
                            CurIAinfo(xI).INN = krec.customer.inn
                            Threading.Thread.Sleep(0)
                        End If
                    End If
                    If MFileFunction.ChechForNeededEntry(xmlFile, False, True) Then
                        Dim Rez As New MPublicVars.ResultRec
                        If GetProtocolInfo(Rez, 0, xmlFile, "", True) <> "" Then
                            xI = UBound(CurIAinfo) + 1
                            ReDim Preserve CurIAinfo(xI)
                            CurIAinfo(xI).FileName = My.Computer.FileSystem.GetName(xmlFile)
                            CurIAinfo(xI).RN = Rez.ReestrNum
                            CurIAinfo(xI).INN = MOtherFunct.getAllSupInn(Rez)
                            Threading.Thread.Sleep(0)
                        End If
                    End If
                    ' Stopping early skips SaveIndexFile and returns False, so a partial index is
                    ' never written. The Finally block still runs.
                    If MAnalitics.Analitics_Need_terminate Then Exit Function
                Next
                MFileFunction.SaveIndexFile(dir, CurIAinfo)
                CurIAinfo = Nothing
                Create_Dir_IndexFile = True
            End If
        Catch ex As Exception
        Finally
            ' Runs after every outcome, including the early exit and the skip when an index
            ' already exists.
            MOtherFunct.CleanMem(False)
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the file name, without its folder, contains "purchase"
    ''' (case-sensitive). KREC and RR are not read or changed.
    ''' </summary>
    Public Function AddNewIndex(ByVal fn As String, Optional ByRef KREC As MPublicVars.KonkursRec = Nothing, Optional ByRef RR As MPublicVars.ResultRec = Nothing) As Boolean
        Dim s As String = My.Computer.FileSystem.GetName(fn)
        AddNewIndex = False
        Dim i As Integer = InStr(s, "purchase")
        If i = 0 Then Exit Function
        AddNewIndex = True

    End Function

    ''' <summary>
    ''' Links each notice in ar to the protocols sharing its registration number, storing protocol
    ''' indexes in ResultIndexes by the numeric suffix after "-". Returns the number of links made.
    ''' </summary>
    Public Function CreateLinksNotifyWithProts(ByRef ar As MAnalitics.Analitics_Data) As Integer
        Dim x As Integer
        Dim ProtNum As String
        Dim p As Integer
        Dim lreznum As Integer
        Dim linkCount As Integer = 0
        For i = 1 To ar.konkursCounter
            For x = 1 To ar.protocolsCounter
                Try
                    ' Numbers are compared through the RNs_k and RNs_p arrays. The Exit For below
                    ' ends the protocol scan at the first match, so each notice gets at most one
                    ' link from this pass.
                    If ar.RNs_k(i) = ar.RNs_p(x) Then
                        ProtNum = ar.Protocols(x).ReestrNum
                        ' The slot comes from the text after the first "-". Example: "0123-2"
                        ' gives Val("2") = 2, so ResultIndexes(2) = x. A number without "-" uses
                        ' slot 0.
                        p = InStr(ProtNum, "-")
                        If p = 0 Then
                            lreznum = 0
                        Else
                            lreznum = Val(Mid(ProtNum, p + 1))
                        End If

                        ' ResultIndexes grows just enough to hold the slot, keeping earlier links.
                        ' A failure here, for example when ResultIndexes is Nothing, is swallowed
                        ' for that pair only.
                        If UBound(ar.Konkursi(i).ResultIndexes) < lreznum Then
                            ReDim Preserve ar.Konkursi(i).ResultIndexes(lreznum)
                        End If
                        ar.Konkursi(i).ResultIndexes(lreznum) = x
                        linkCount = linkCount + 1
                        Exit For
                    End If
                Catch ex As Exception

                End Try
            Next
        Next
        CreateLinksNotifyWithProts = linkCount
    End Function

    ''' <summary>
    ''' Returns the organization of the winning bid chosen by GetWinnerOrgIndex, and sets IsReal
    ''' through it. A missed or cancelled contest returns an empty record, and so does an index of
    ''' 0, which selects the empty slot 0 of Zayavki.
    ''' </summary>
    Public Function GetWinnerOrg(ByRef krec As MPublicVars.KonkursRec, ByRef result As MPublicVars.ResultRec, ByRef IsReal As Boolean) As MPublicVars.OrgRec
        GetWinnerOrg = Nothing
        Try
            If result.missedContest Or result.Canceled Then Exit Function

            Dim ii As Integer = GetWinnerOrgIndex(result, krec.KonkursForOneSupplier, IsReal)
            GetWinnerOrg = result.Zayavki(ii).org
        Catch ex As Exception

        Finally

        End Try
    End Function

    ''' <summary>
    ''' The last entry of ResultData (sent by the server) is taken as the current result; records
    ''' built from downloaded protocols have none and link them through ResultIndexes into
    ''' ar.Protocols, where the last linked one is current. With no linked results, an empty record
    ''' with only slot 0 is returned.
    ''' </summary>
    Public Function GetResult(ByRef ar As MAnalitics.Analitics_Data, ByRef krec As MPublicVars.KonkursRec) As MPublicVars.ResultRec
        ' Starting from an empty record with Zayavki sized to one slot means every return path
        ' below yields a usable bid array.
        GetResult = Nothing
        ReDim GetResult.Zayavki(0)
        If IsNothing(krec.ResultIndexes) Then Exit Function
        If Not IsNothing(krec.ResultData) AndAlso UBound(krec.ResultData) > 0 Then
            GetResult = krec.ResultData(UBound(krec.ResultData))
        Else
            Dim j As Integer = 0
            For i = 0 To UBound(krec.ResultIndexes)
                ' No Exit For: the highest-positioned valid index wins, and indexes that are 0 or
                ' beyond ar.Protocols are skipped.
                If krec.ResultIndexes(i) > 0 AndAlso Not IsNothing(ar.Protocols) AndAlso krec.ResultIndexes(i) <= UBound(ar.Protocols) Then j = krec.ResultIndexes(i)
            Next
            If j = 0 Then Exit Function
            GetResult = ar.Protocols(j)
        End If
        If IsNothing(GetResult.Zayavki) Then ReDim GetResult.Zayavki(0)

        ' Result is taken from the chosen winner's Price, falling back to LastPrice when that is
        ' 0. With no bids, krec.Result is left as it was.
        If UBound(GetResult.Zayavki) > 0 Then
            Dim f As Boolean = False
            Dim ii As Integer = GetWinnerOrgIndex(GetResult, krec.KonkursForOneSupplier, f)
            krec.Result = GetResult.Zayavki(ii).Price
            If krec.Result = 0 Then krec.Result = GetResult.Zayavki(ii).LastPrice
        End If

    End Function

    ''' <summary>
    ''' Picks the index of the winning bid in rez.Zayavki, or 0 when none can be chosen. IsReal is
    ''' only ever set to True here, and the caller's value is otherwise left alone. For a
    ''' single-supplier contest, an explicit "W" or "F" mark, no bids or no priced bids, IsReal
    ''' becomes True. When the lowest-price fallback picks a bid, IsReal is left unchanged.
    ''' </summary>
    Public Function GetWinnerOrgIndex(ByRef rez As MPublicVars.ResultRec, ByVal forOneSupplier As Boolean, ByRef IsReal As Boolean) As Integer
        GetWinnerOrgIndex = 0
        ' A single-supplier contest takes bid 1 only when exactly one bid exists. Zero bids, or
        ' several bids, return 0 without looking at marks or prices.
        If forOneSupplier Then
            IsReal = True
            If UBound(rez.Zayavki) = 1 Then GetWinnerOrgIndex = 1
            Exit Function
        End If

        For i = 1 To UBound(rez.Zayavki)
            ' The first bid marked "W" or "F", in array order, wins, and later marks are ignored.
            ' The comparison is exact, so lowercase marks do not count.
            If rez.Zayavki(i).winnerIndication = "W" Or rez.Zayavki(i).winnerIndication = "F" Then
                GetWinnerOrgIndex = i
                IsReal = True
                Exit For
            End If
        Next

        If GetWinnerOrgIndex = 0 Then
            If UBound(rez.Zayavki) > 0 Then
                ' Fallback: the lowest price wins, using LastPrice where Price is 0; ties go to
                ' the earlier bid, and a bid with neither price is passed over. Example: bids
                ' priced 0 (last price 500) and 450 give the second bid.
                Dim minprice As Single = CSng(rez.Zayavki(1).Price)
                If minprice = 0 Then minprice = CSng(rez.Zayavki(1).LastPrice)
                Dim amin As Integer = 1
                Dim curprice As Single
                For i = 2 To UBound(rez.Zayavki)
                    curprice = CSng(rez.Zayavki(i).Price)
                    If curprice = 0 Then curprice = CSng(rez.Zayavki(i).LastPrice)
                    If curprice > 0 And (curprice < minprice Or minprice = 0) Then
                        minprice = curprice
                        amin = i
                    End If
                Next
                ' A minimum of 0 means no bid had either price, so 0 is returned even though amin
                ' points at bid 1.
                If minprice > 0 Then
                    GetWinnerOrgIndex = amin
                Else
                    IsReal = True
                End If

            Else
                IsReal = True
            End If
        End If

    End Function

    ''' <summary>
    ''' Adds a notice to AR, or replaces an existing one, and returns its position, or 0 when it has
    ''' no registration number or the network fetch fails twice. ResultIndexes is reset, saved local
    ''' data can be loaded, and network data can be fetched and saved. With UpdateRec, an existing
    ''' entry with the same number is reused. DownLoadNetFiles is not read.
    ''' </summary>
    Public Function add_new_konkurs(ByRef AR As MAnalitics.Analitics_Data, ByRef KR As MPublicVars.KonkursRec, ByVal UpdateRec As Boolean, ByVal loadLocalInfo As Boolean, ByVal LoadNetInfo As Boolean, ByVal DownLoadNetFiles As Boolean) As Integer
        Try
            add_new_konkurs = 0
            If KR.ReestrNum = "" Then Exit Function
            ' ResultIndexes is reset to a single empty slot before linking, so links from earlier
            ' runs do not carry over into AR.
            ReDim KR.ResultIndexes(0)
            If loadLocalInfo Then
                Dim ss As String = MPublicVars.WorkDir & KR.ReestrNum & "\"
                If My.Computer.FileSystem.FileExists(ss & "konkurs.info") Then
                    MParams.LoadKonkursInfo(KR, ss, False, False)
                End If
            End If

            If LoadNetInfo Then
                ' The network fetch is tried twice. Two failures in a row return 0 without adding
                ' the notice or saving it.
                If Not MNetFunction.getAdditionalInfo(KR) Then
                    If Not MNetFunction.getAdditionalInfo(KR) Then Exit Function
                End If
                MParams.SaveKonkursInfo(KR)

            End If
            ' Duplicates are matched through the numeric form of the registration number stored in
            ' RNs_k, not through the text.
            Dim rn As Long = ValLong(KR.ReestrNum)


            If UpdateRec Then
                For i = 1 To AR.konkursCounter
                    If rn = AR.RNs_k(i) Then
                        ' An existing record is replaced only when its notice file name does not
                        ' sort after the new one, so the same or later name wins; it is never
                        ' added twice.
                        If Not (My.Computer.FileSystem.GetName(AR.Konkursi(i).TmpNotifyFileFullName) > My.Computer.FileSystem.GetName(KR.TmpNotifyFileFullName)) Then
                            AR.Konkursi(i) = KR
                        End If
                        Return i
                    End If
                Next
            End If

            ' A new entry takes the next counter value as its index. When that passes the
            ' capacity, Konkursi grows by C_ArrayIncStep and RNs_k is resized to the same upper
            ' bound, which keeps the two arrays aligned.
            AR.konkursCounter += 1
            add_new_konkurs = AR.konkursCounter
            If add_new_konkurs > UBound(AR.Konkursi) Then
                ReDim Preserve AR.Konkursi(UBound(AR.Konkursi) + C_ArrayIncStep)
                ReDim Preserve AR.RNs_k(UBound(AR.Konkursi))
            End If
            AR.Konkursi(add_new_konkurs) = KR
            AR.RNs_k(add_new_konkurs) = rn

        Catch ex As Exception

        End Try
    End Function

End Module
