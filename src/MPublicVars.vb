Option Explicit On
Option Strict On

Imports System.IO
Imports System
Module MPublicVars

    'в Structures
    Structure LotItemRec
        Dim guid As String
        Dim ordinalNumber As Integer 'номер лота в зпросите котировок
        Dim okpd2 As AtomRec 'OKPD2	0..1	ОКПД2 позиции спецификации
        Dim okved As AtomRec 'ОКВЭД2	0..n	ОКВЭД2 позиций спецификации
        Dim okei As AtomRec 'ОКЕИ	1	Данные облачного справочника ОКЕИ позиций спецификации
        Dim quantity As Single 'Колличество
        Dim AdditionalInfo As String 'Дополнительная информация
        Dim sum As Double 'Стоимость закупки
        Dim price As Double 'Цена за единицу закупки0..1 
        Dim TotalSum As Double 'Цена за единицу закупки0..1	
        Dim name As String 'Наименование
    End Structure

    Structure ApplicationRec
        Dim applicationDate As Date
        Dim applicationNumber As String
        Dim applicationType As String
        Dim notDishonest As Boolean
        Dim provider As Boolean
        Dim org As OrgRec
        Dim Price As Double 'Цена при заключении контракта 0..1 	
        Dim LastPrice As Double 'Последнее предложение о цене контракта (если был аукцион) 0..1 	Double
        Dim currency As CurrencyRec 'ОКВ	Данные облачного справочника классификатора валют 0..1 	
        Dim accepted As String
        Dim winnerIndication As String
        Dim contact As PersonRec
    End Structure

    Structure GuaranteeRec
        Dim amount As Single 'Размер обеспечения
        Dim part As Single
        Dim procedureInfo As String
        Dim settlementAccount As String
        Dim personalAccount As String
        Dim bik As String
    End Structure

    Structure FileRec
        Dim id As String
        Dim guid As String
        Dim FName As String
        Dim Description As String
        Dim NetPlace As String
        Dim CreateDate As Date
    End Structure

    Structure OrgRec
        Dim FullName As String
        Dim ShortName As String
        Dim urAddress As String
        Dim PostAddres As String
        Dim inn As String
        Dim kpp As String
        Dim ogrn As String
        Dim iko As String
        Dim okpo As String
        Dim okato As String
        Dim tel As String
        Dim email As String
        Dim type As String
        Dim IsCustomer As Boolean
    End Structure

    Structure PersonRec
        Dim FirstName As String
        Dim SecondName As String
        Dim MiddleName As String
        Dim Phone As String
        Dim Email As String
        Dim Doljnost As String
        Dim Organization As OrgRec
    End Structure

    Structure CurrencyRec
        Dim Code As String
        Dim DigitalCode As String
        Dim Name As String
    End Structure

    Structure AtomRec
        Dim Code As String
        Dim Name As String
    End Structure

    Structure kladrRec
        Dim kladrType As String 'string (coordinate:enum) = ['city', 'district', 'place', 'structure', 'region', 'street'], optional): Тип адресного объекта 
        Dim kladrCode As String 'string, optional): Номер адресного объекта 
        Dim fullName As String 'string, optional): Полное наименование объекта ОКСМ, КЛАДР 
    End Structure

    Structure ETPRec
        Dim code As String
        Dim name As String
        Dim URL As String
    End Structure

    Structure LotRec
        Dim guid As String 'string, optional): Идентификатор лота 
        Dim ordinalNumber As Integer 'number (positiveIntegerValueNoMoreThan999), optional): Порядковый номер лота в контракте В контракте не может быть более 999 лотов. 
        Dim enabled As Boolean 'boolean): Признак лота в контракте  enum: [true, false] 
        Dim maxPrice As Single 'number (moneyValueWithMaxValue): Начальная (максимальная) цена контракта По закону равно цене контракта. Для лотов из телеграммы от аванса 'maxPrice': '0', 403' заполняется 0. 
        Dim Currency As AtomRec 'object): ОКВ.
        Dim subject As String 'string, optional): Предмет лота контракта В идеальном мире должно браться из таблицы position.name по guid. Все пограничные случаи и ошибки будем определять по ходу дела---При контракте с статусом "ФЗ223 конкурс извещение" объект "purchaseObjectInfo" может отсутствовать,а в массиве lots.[subject]|название каждого лота экстрактиться не может. В этом случае ищем в html коде документа  в дом элементе атрибут XPath='//*[@id="lot-content"]', где собрано подробная информация по каждому лоту. 
        Dim financeSource As String 'string, optional): Источник финансирования 
        Dim deliveryPlace As PlaceRec 'object, optional): Место доставки товаров, выполнения работ, оказания услуг 
        Dim quantityUndefined As Boolean 'boolean): Установлен ли признак неопределенности поставки Если true - то quantity - будет = 1 
        Dim LotItems As LotItemRec() 'array, optional): объекты закупки
        Dim forSmallOrMiddle As Boolean 'boolean): Закупка у субъекта МП, СОНО (112) 
        Dim excludePurchaseFromPlan As Boolean 'boolean, optional): Закупка не включена в план закупок компании (112) 
        Dim subcontractorsRequirement As Boolean 'boolean): Наличие требования в части привлечения или об отсутствии привлечения к исполнению контракта субподрядчиков, соисполнителей из числа субъектов малого предпринимательства, социально ориентированных некоммерческих организаций (110) 
        Dim ignoredPurchase As Boolean 'boolean): Признак того, что по закупке отозвано извещение (110) 
        Dim centralized As Boolean 'boolean): Признак осуществления закупки централизованно    Возможные значения: true false
    End Structure

    Structure customerRequirementRec
        Dim customerRegNum As String 'string): Реестровый номер заказчика 
        Dim customerFullName As String 'string): Полное наименование заказчика 
        Dim kladr As kladrRec 'object): 
        Dim deliveryPlace As String 'string, optional): Место постановки на учет товара, выполнения работ, оказания услуг 
        Dim deliveryTerm As String 'string, optional): Сроки поставки товара или завершения работ либо график оказания услуг 
        Dim AdditionalRequirenments As AtomRec() 'array, optional): Обязательные условия контракта, предъявляемые к участнику закупки с ценой за единицу  
        Dim restrictInfo As String 'string, optional): Информация об ограничениях на поставку товаров, выполнения работ или оказание услуг иностранными лицами 
        Dim restrictForeignsInfo As String 'string, optional): Информация об ограничениях на поставку товаров, выполнения работ или оказание услуг иностранными лицами 
        Dim applicationGuarantee As GuaranteeRec 'object): 
        Dim contractGuarantee As GuaranteeRec 'object): 
        Dim maxPrice As Double 'number (moneyValueWithMaxValue): Начальная максимальная цена контракта На данный момент это значение может быть 0, 403' и не являться суммой по лотам.|Для лотов из телеграммы от аванса 'maxPrice': '0', 403' заполняется 0. 
        Dim purchaseCode As String 'string): Код закупки Для 223-ФЗ - реестровый номер 
    End Structure


    Structure documentationDeliveryRec
        Dim deliveryStartDateTime As DateTime 'dateTime, optional): Процедура подачи заявок - Дата начала предоставления 
        Dim deliveryEndDateTime As DateTime 'dateTime, optional): Процедура подачи заявок - Дата окончания предоставления 
        Dim place As String 'string, optional): Место приема заявок - это альтернатива 'deliveryProcedureInfo'
        Dim procedure As String 'string, optional): 'deliveryProcedureInfo' - Извещения 44 фз и вложения 223 фз. 
    End Structure

    Structure ResultRec
        Dim ReestrNum As String
        Dim ProtokolIDs As String()
        Dim GUIDE As String
        Dim urloos As String
        Dim createDate As Date
        Dim publicationDate As Date
        Dim attachments As FileRec()
        Dim Zayavki As ApplicationRec()
        Dim customer As OrgRec
        Dim placer As OrgRec
        Dim type As String
        Dim typeName As String
        Dim procedureDate As Date
        Dim procedurePlace As String
        Dim status As String
        Dim version As String
        Dim modificationDescription As String
        Dim missedContest As Boolean
        Dim missedReason As String
        Dim Canceled As Boolean
        Dim cancellationDate As Date
        Dim сancellationReason As String
        Dim TmpProtFileFullName As String
    End Structure

    Structure KonkursRec
        Dim NID As String 'номер инвормации в BD
        Dim id As String 'Returns(string): Идентификатор контракта
        Dim ReestrNum As String 'string): Реестровый номер контракта
        Dim urloos As String 'подробнее http://zakupki.gov.ru/epz/order/notice/zk44/view/common-info.html?regNumber=0173100002515000001
        Dim urlVSRZ As String
        Dim PrintFormUrl As String
        Dim cancelled As Boolean
        Dim cancelReason As String
        Dim status As String
        Dim version As String
        Dim notDishonest As Boolean
        Dim purchaseObjectInfo As String
        Dim customer As OrgRec
        Dim placer As OrgRec
        Dim Contact As PersonRec
        Dim PlacingWay As AtomRec
        Dim ETP As ETPRec
        Dim Lots As LotRec()
        Dim maxPrice As Double
        Dim currency As CurrencyRec
        Dim customerRequirement As customerRequirementRec
        Dim documentationDelivery As documentationDeliveryRec
        Dim ProcedureInfo As documentationDeliveryRec
        Dim MestoPostavki As String
        Dim EtapRazmeschenia As String
        Dim osobennosti As String
        Dim DatePublication As Date 'Дата публикации извещения
        Dim DateLastChange As Date 'Дата публикации извещения
        Dim DateStartPodachiZayavok As Date 'dateTime, optional): Процедура подачи заявок - Дата начала предоставления 
        Dim DateEndPodachiZayavok As Date 'dateTime, optional): Процедура подачи заявок - Дата окончания предоставления 
        Dim DateX As Date
        Dim attachments As FileRec()
        Dim ResultData As ResultRec() 'здесь хранятм данные, полученные с сайта
        Dim ResultIndexes As Integer() 'здесь храняться перечень индексов полученных результатов
        Dim OUR_PRICE As String 'нам вернули
        'после того как пользователь отметит строку как Результат
        Dim Result As String
        Dim ZakazType As Integer
        Dim ManualStatus As Integer
        Dim Comment As String
        Dim Comment_autor As String
        Dim regionID As Integer
        Dim TmpNotifyFileFullName As String
        Dim KonkursForOneSupplier As Boolean
        Dim UserWasSawTheResult As Boolean
    End Structure

    Structure ThemesRec
        Dim name As String
        Dim keys As AtomRec()
        Dim Regions As AtomRec()
        Dim RegIds As Integer()
        Dim Konkurents As OrgRec()
        Dim enable As Boolean
    End Structure

    Structure StrArray
        Dim str() As String
    End Structure

    Structure UserRec
        Dim Login As String
        Dim Nam As String
        Dim Fam As String
        Dim Pass As String
        Dim Phone As String
        Dim Post As String
        Dim EMail As String
        Dim ORGName As String
        Dim SOPD As Boolean
        Dim UserID As String
    End Structure

    Structure PlaceRec
        Dim state As String 'state_of_the_Union_address
        Dim Region As String
        Dim regionOkato As String 'region_of_the_Union_address_of_the_Union_OKATO
        Dim address As String
    End Structure

    '-------------------------------------------------------------------
    'EXCEL
    ' The strings are plain ANSI inputs: without LPStr a Declare passes them as writable buffers
    ' and copies them back, which breaks on non-ASCII text (a Cyrillic mailto:) under Mono.
    Public Declare Function ShellExecuteA Lib "shell32.dll" _
    (ByVal hwnd As IntPtr, _
    <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpOperation As String, _
    <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpFile As String, _
    <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpParameters As String, _
    <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpDirectory As String, _
    ByVal nShowDialogCmd As Integer) As IntPtr

    '------------------------------
    ' общие для всех файлы
    Public Const C_MyName As String = "norravia"
    Public Const C_ProjTitle As String = "TenderManClient"
    Public Const C_WaitCaption As String = "Пожалуйста, подождите.."
    Public Const C_errorTitle As String = "Ошибка"
    Public Const C_NothingCaption As String = "Не важно"
    '------------------------------

    Public Const C_FileUserDataName As String = "konkurs.info"
    Public Const C_FileNameCopy As String = "Copy.exe"
    Public Const C_FileNotifiName As String = "Notification.info"
    Public Const C_FileThemesName As String = "Themes.cfg"
    Public Const C_FileAnaliticsName As String = "Analitics.info"
    Public Const C_FileProtocolName As String = "Protocol.info"
    Public Const C_FileConfigName As String = "TenderMan.cfg"
    Public Const C_FileVersionConfigName As String = "Files.cfg"
    Public Const C_FileKeysName As String = "Keywords.info"
    Public Const C_Regions_FileName As String = "Regions.info" 'перечень наименований регионов, заказчиков, конкурентов, продукции
    Public Const C_NIDs_FileName As String = "NIDs.info" 'массив существующих номеров конкурсов в базе - поиск произвожу по нему
    Public Const C_WAB_FileName As String = "WB.info" 'сюда отбираю все присутствующие в БД регионы по ключевым словам тем
    Public Const C_RAW_FileName As String = "RW.info" 'сюда отбираю регионы в файле результатов
    Public Const C_EM_FileName As String = "EM.info"
    Public Const C_OKVED_FileName As String = "OKVED.info"
    Public Const C_OKEI_FileName As String = "OKEI.info"
    Public Const C_IndexFileName As String = "DirIndex.info"
    Public Const C_OrgsDataFileName As String = "Orgs.info"
    Public Const C_UpdateLabelFileName As String = "NUPD.info" 'обновляется каждый раз при обновлении в fTP и также у клиента при обновлении файлов на стороне клиента
    '------------------------
    ' ПРОТОКОЛ И АНАЛИТИКА
    Public Const C_FileProtocolExt As String = ".prot"
    Public Const C_FileNotifyExt As String = ".notify"
    Public Const C_FileAnaliticArrayExt As String = ".aae"
    '------------------------

    ' ---------------------
    ' общие для порограммы данные
    Public Const C_ZakupkiUrl As String = "zakupki.gov.ru"
    Public Const C_ProjOrgUrl As String = "elladex.example"
    Public Const C_ProjUrl As String = "http://elladex.example"
    Public Const C_ProjHelpUrl As String = "http://elladex.example/index.php/ru/razrabotki/tenderman/instruktsiya"
    Public Const C_FTPPath As String = "ftp://elladex.example/TenderMan/"
    Public Const C_FTPBannerPath As String = "ftp://elladex.example/domains/elladex.example/images/banners/"
    Public Const C_HTTPBannerPath As String = "http://elladex.example/images/banners/"


    Public Const C_ProjSupportEmail As String = "support@elladex.example"
    Public Const C_ProjEmail As String = "TenderMan@elladex.example"
    Public Const C_ProjSMTP As String = "smtp.elladex.example"
    Public Const C_ProjPOP As String = "mail@elladex.example"
    Public Const C_ProjSmtpUser As String = "TenderMan@elladex.example"
    Public Const C_ProjSmtpPass As String = "<SMTP_PASSWORD>"

    Public Const C_Msg_WaitForReload As String = "Сейчас проиcходит загрузка списка конкурсов!" & vbNewLine & "Это может занять несколько минут."
    Public Const C_Msg_WaitForSave As String = "Сейчас проиcходит сохранение данных!" & vbNewLine & "Это может занять пару минут."
    Public Const C_ErrMsg_NotGetData_1 As String = "Не удалось получить данные протокола по конкурсу с ID:"
    Public Const C_ErrMsg_NotGetData_2 As String = "Не удалось получить информацию по конкурсу!"
    Public Const C_ErrMsg_NotGetData_3 As String = "Не удалось получить информацию по конкурсу с реестровым номером:"
    Public Const C_ErrMsg_NotGetData_4 As String = "Не удалось получить протокол по конкурсу с реестровым номером:"
    Public Const C_ErrMsg_NotGetData_5 As String = "Не удалось получить данные по ссылке: "
    Public Const C_ErrMsg_SendEmail As String = "Не удалось отправить сообщение адресату: "

    Public Const MsgPassOk As String = "Информация о пароле отправлена на указанный при регистрации Email."


    Public Const RegMsg2 As String = "Регистрация прошла успешно!"
    Public Const NoInetConnection As String = "Невозможно выполнить операцию." & Chr(13) & "Возможно отсутствует подключение к сети Интернет."
    Public Const RegMsg2_2 As String = "Ошибка в процессе регистрации программы!" & vbCr & vbCr & "Возможные причины:" & vbCr & vbCr & " - брандмауэром закрыт доступ по протокулу FTP" & vbCr & " - нет соединения с Интернетом" & vbCr & vbCr & "Пожалуйста, проконсультируйтесь с системным администратором и повторите процесс регистрации позже."

    Public Const CompIsLockedCaption As String = "Разрешенный срок использования программы на этом компьютере истек." & Chr(13) & "Для получения дополнительной информации пишите на tenderman@elladex.example"
    Public Const NeedActivation As String = "Для продолжения работы " & Chr(13) & _
                                            "небходимо зарегистрировать вашу копию программы," & Chr(13) & _
                                            "это бесплатно и займет несколько секунд." & Chr(13) & _
                                            "Для регистрации нажмите кнопку 'ОК' или 'ОТМЕНА' для отказа." & Chr(13) & Chr(13) & _
                                            "В случае отказа от регистрации некоторые функции программы будут недоступны." & Chr(13) & Chr(13) & _
                                            "Внимание, для регистрации требуется подключение с Интернету."

    Public Const C_ArrayIncStep As Integer = 10000

    'COLORS-------------------------
    Public C_Color_BadData As System.Drawing.Color = System.Drawing.Color.Pink
    Public C_Color_GoodData As System.Drawing.Color = System.Drawing.Color.LightSteelBlue
    '-------------------------------

    'SEARCH ZAKUPKI------------------------------------
    Public Const C_SearchString_ZaChestniyBiznes As String = "https://zachestnyibiznes.ru/search?query="
    Public Const C_QuickSearchString As String = "http://zakupki.gov.ru/epz/order/quicksearch/search_eis.html?searchString="
    Public Const C_SearchString As String = "http://zakupki.gov.ru/epz/order/extendedsearch/results.html?searchString="
    Public Const C_NotifycationPage_1 As String = "http://zakupki.gov.ru/epz/order/notice/printForm/view.html?printFormId="
    Public Const C_NotifycationPage_2 As String = "http://zakupki.gov.ru/223/purchase/public/notification/print-form/show.html?noticeId="
    Public Const C_DocumentPage_1 As String = "http://zakupki.gov.ru/epz/order/notice/zk44/view/documents.html?regNumber="
    Public Const C_DocumentPage_2 As String = "http://zakupki.gov.ru/223/purchase/public/purchase/info/documents.html?noticeId="
    Public Const C_DocumentDownloadHref_1 As String = "http://zakupki.gov.ru/44fz/filestore/public/1.0/download/priz/file.html?uid="
    Public Const C_DocumentDownloadHref_2 As String = "http://zakupki.gov.ru/223/purchase/public/download/download.html?id="
    Public Const C_ResultPage As String = "http://zakupki.gov.ru/pgz/public/action/orders/info/commission_work_result/show?notificationId="
    Public Const C_ProtocolPage_1 As String = "http://zakupki.gov.ru/pgz/printForm?type=PROTOCOL&id="
    Public Const C_ProtocolPage_2 As String = "http://zakupki.gov.ru/pgz/printForm?type=PROTOCOL&id="
    Public Const C_ProtocolDownloadHref_1 As String = "http://zakupki.gov.ru/pgz/printForm?type=PROTOCOL&id="
    Public Const C_ProtocolDownloadHref_2 As String = "http://zakupki.gov.ru/223/purchase/public/purchase/info/protocols.html?noticeId="
    Public Const C_NoticeFindIDString_1 As String = "?notificationId="
    Public Const C_NoticeFindIDString_2 As String = "?noticeId="
    Public Const C_ProtocolFindIDString_1 As String = "?protocol_id="
    Public Const C_ProtocolFindIDString_2 As String = "?pfid="
    '----------------------------

    Public lastThemeId As Integer = 0
    Public lastDownloadedFile223 As String = ""
    Public lastDownloadedFile44 As String = ""
    Public Const xlAbove As Integer = 0
    Public Const xlEdgeLeft As Integer = 7
    Public Const xlEdgeTop As Integer = 8
    Public Const xlEdgeBottom As Integer = 9
    Public Const xlEdgeRight As Integer = 10
    Public Const xlInsideHorizontal As Integer = 11
    Public Const xlInsideVertical As Integer = 12
    Public Const xlContinuous As Integer = 1
    Public Const xlThin As Integer = 2
    Public Const xlMedium As Integer = -4138
    Public Const xlNone As Integer = -4142
    Public Const xlRight As Integer = -4152
    Public Const xlCenter As Integer = -4108
    Public Const xlPasteFormats As Integer = -4122
    Public Const xlToLeft As Integer = -4159
    Public Const xlLeft As Integer = -4131
    Public Const xlCalculationManual As Integer = -4135
    Public Const xlNormal As Integer = -4143
    Public Const xlAutomatic As Integer = -4105
    Public Const xlDisabled As Integer = 0
    Public Const xlDecimalSeparator As Integer = 3

    Public Const ConClosed As Integer = 0
    Public Const ConOpened As Integer = 1

    Public ftplogin As Byte() = New Byte(13) {}

    Public CompLockedStatus As Integer = -1
    Public autorized As Boolean = False
    Public FtpVerInfo As String = "-"

    '--------------------------
    Public DBIsConnected As Boolean = False
    Public NetIsConnected As Boolean
    Public FirstStart As Boolean = True
    Public curUser As UserRec

    Public CurrenThemeID As Integer
    Public Konkurses() As ThemesRec
    Public KeyW As String()
    'списки данных с сервера
    Public Regions_Common As String()
    Public NIDs As String()
    Public WAB() As AtomRec
    Public RAW() As AtomRec
    '--------------------
    Public TMP_ORG_INFO As OrgRec
    Public GridForeColors(5) As System.Drawing.Color
    Public GridBackColors(2) As System.Drawing.Color
    Public CurVerInfo As String
    Public StartTime As Date
    Public NewCommentTheme As Integer = -1
    Public NewCommentID As Integer = -1
    Public Comment_Author As String = ""
    Public EnableBanner As Boolean = True
    Public StartAction As Boolean = True

    Public Tmr As Integer = 0
    Public tMax As Integer = 100
    Public tCur As Integer = 0

    Public AnaliticsArrayIndexToShow As Integer = 0
    Public NewVersionisExistsNeeedShow As Boolean = False
    '--------------------

    Public DownLoadDir As String

    Public WorkDir As String

End Module
