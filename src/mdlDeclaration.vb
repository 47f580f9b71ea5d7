' Holds application-wide state that the forms and modules share: assembly details filled in by
' Main, the database and current-location settings copied from AppSettings, the signed-in user,
' and the picked location and transfer details that dialogs pass to each other. Dialogs read and
' write these fields directly instead of passing values as arguments.
Imports System.Data.SqlServerCe

Module mdlDeclaration

    Public gAssemblyTitle As String = ""
    Public gAssemblyCompany As String = ""
    Public gAssemblyProduct As String = ""
    Public gAssemblyCopyright As String = ""
    Public gAssemblyVersion As String = ""

    Public Const gAppSettingFileName As String = "AppSettings.xml"

    ''' <summary>
    ''' These initializers run once, when the module is first used. They copy the AppSettings values
    ''' at that moment, so later changes to AppSettings do not show up here unless these fields are
    ''' assigned again.
    ''' </summary>
    Public gConnectionString As String = AppSettings.ConnectionString
    Public gDatabaseDirectory As String = AppSettings.DatabaseDirectory
    Public gDatabaseFile As String = AppSettings.DatabaseFile
    Public gCurrentLocationGUID As Guid = AppSettings.LocationGUID
    Public gCurrentLocationName As String = AppSettings.LocationName
    Public gCurrentLocationCode As String = AppSettings.LocationCode
    Public gCurrentLocationIsManufactory As Boolean = AppSettings.IsManufactory

    Public gPickedLocationGUID As Guid = Guid.Empty
    Public gPickedLocationName As String = ""
    Public gPickedLocationCode As String = ""
    Public gPickedIsManufactory As Boolean = False

    ''' <summary>
    ''' With no initializer this starts as Guid.Empty, and Main compares it with Nothing to decide
    ''' whether a logon happened.
    ''' </summary>
    Public gUserGUID As Guid
    Public gUserName As String

    Public gDeliveryID As Guid = Guid.Empty
    Public gDeliveryNo As String = ""
    Public gTransferOutToLocationName As String = ""
    Public gTransferOutDeliveryNo As String = ""
    Public gTransferCondition As String = ""
    ''' <summary>
    ''' frmItemTransferComment both loads this value and saves it, so a comment carries over to the
    ''' next time that dialog opens.
    ''' </summary>
    Public gTransferComment As String = ""
    Public gModeOfFailure As String = ""
    Public Const gGoodCondition As String = "Good"
    Public Const gDamagedCondition As String = "Damaged"

    ''' <summary>
    ''' Transaction type codes are stored as text rather than numbers.
    ''' </summary>
    Public Const gTransferIn As String = "300"
    Public Const gTransferOut As String = "350"
    ''' <summary>
    ''' These lists are not created here and stay Nothing until some code assigns them.
    ''' </summary>
    Public gManufactoryRemovedList As ArrayList
    Public gTransferInRemovedList As ArrayList
    Public gTransferOutRemovedList As ArrayList
    Public gTransferOutToLocationGuid As Guid
    Public gTransferOutConditionGuid As Guid

End Module
