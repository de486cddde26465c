' Declares enums for document codes and a schema version that XmlSerializer can write and read,
' plus the callback signatures for asynchronous SOAP client calls in two other namespaces. The
' enums carry no logic: each member goes to XML as text equal to its name, qualified by the
' XmlType namespace, so the member names are the wire values. VersioneType has the single member
' DAT20, which is also its default value 0, so an unset field of that type still serializes as
' DAT20. Each delegate takes the sender and an args object named after its operation. In the
' event-based pattern of System.Web.Services proxies, such a handler runs when its asynchronous
' call finishes.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace AdECorr
    
    ''' <summary>
    ''' Members keep their declaration order, so their underlying Integer values run from 0 for TD01
    ''' to 7 for TD12. Only the names reach the XML, so inserting a member mid-list shifts those
    ''' integers but not the serialized text. Deserializing an element whose text matches no member,
    ''' for example TD06, makes XmlSerializer throw InvalidOperationException, so accepting a new
    ''' code means adding a member with exactly that spelling. Renaming a member changes what gets
    ''' written and stops earlier documents from reading back. A field left unset holds 0 and is
    ''' written as TD01.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0")>  _
    Public Enum TipoDocumentoType
        
        '''<remarks/>
        TD01
        
        '''<remarks/>
        TD04
        
        '''<remarks/>
        TD05
        
        '''<remarks/>
        TD07
        
        '''<remarks/>
        TD08
        
        '''<remarks/>
        TD10
        
        '''<remarks/>
        TD11
        
        '''<remarks/>
        TD12
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0")>  _
    Public Enum VersioneType
        
        '''<remarks/>
        DAT20
    End Enum
    
End Namespace

Namespace RefLVDistributor
    
    ''' <summary>
    ''' Four completion callbacks, one for each remote operation: GetLastIDSales, GetSales, GetStock
    ''' and InsertVendita. Each signature fixes the exact args type, so a handler wired with
    ''' AddHandler or a Handles clause must accept that type, and changing a parameter here breaks
    ''' every such handler at compile time. Under the event-based pattern, a call that fails or is
    ''' cancelled still raises its Completed event. Handlers therefore have to cope with the failed
    ''' case as well as the successful one before using any result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub GetLastIDSalesCompletedEventHandler(ByVal sender As Object, ByVal e As GetLastIDSalesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub GetSalesCompletedEventHandler(ByVal sender As Object, ByVal e As GetSalesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub GetStockCompletedEventHandler(ByVal sender As Object, ByVal e As GetStockCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub InsertVenditaCompletedEventHandler(ByVal sender As Object, ByVal e As InsertVenditaCompletedEventArgs)
    
End Namespace

Namespace com.glory.fcc.service
    
    ''' <summary>
    ''' Completion callbacks for the service operations in this namespace, one delegate per
    ''' operation, each paired by name with its own args type. Every name is the operation name plus
    ''' OperationCompletedEventHandler, except GetStatusCompletedEventHandler, which drops the
    ''' Operation part. Look up the args type by the exact delegate name rather than by the pattern.
    ''' The delegates only shape callbacks: nothing here ties StartCashin to EndCashin, or
    ''' StartReplenishmentFromEntrance to its End or Cancel counterparts. Any order the service
    ''' expects between these calls must be kept by the code that issues them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub AdjustTimeOperationCompletedEventHandler(ByVal sender As Object, ByVal e As AdjustTimeOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub CashinCancelOperationCompletedEventHandler(ByVal sender As Object, ByVal e As CashinCancelOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub CashoutOperationCompletedEventHandler(ByVal sender As Object, ByVal e As CashoutOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub ChangeCancelOperationCompletedEventHandler(ByVal sender As Object, ByVal e As ChangeCancelOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub ChangeOperationCompletedEventHandler(ByVal sender As Object, ByVal e As ChangeOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub CloseExitCoverOperationCompletedEventHandler(ByVal sender As Object, ByVal e As CloseExitCoverOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub CloseOperationCompletedEventHandler(ByVal sender As Object, ByVal e As CloseOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub CollectOperationCompletedEventHandler(ByVal sender As Object, ByVal e As CollectOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub CounterClearOperationCompletedEventHandler(ByVal sender As Object, ByVal e As CounterClearOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub DisableDenomOperationCompletedEventHandler(ByVal sender As Object, ByVal e As DisableDenomOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub EnableDenomOperationCompletedEventHandler(ByVal sender As Object, ByVal e As EnableDenomOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub EndCashinOperationCompletedEventHandler(ByVal sender As Object, ByVal e As EndCashinOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub EndReplenishmentFromCassetteOperationCompletedEventHandler(ByVal sender As Object, ByVal e As EndReplenishmentFromCassetteOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub EndReplenishmentFromEntranceOperationCompletedEventHandler(ByVal sender As Object, ByVal e As EndReplenishmentFromEntranceOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub EventNotificationStatusOperationCompletedEventHandler(ByVal sender As Object, ByVal e As EventNotificationStatusOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub EventOfflineRecoveryOperationCompletedEventHandler(ByVal sender As Object, ByVal e As EventOfflineRecoveryOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub GetStatusCompletedEventHandler(ByVal sender As Object, ByVal e As GetStatusCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub InventoryOperationCompletedEventHandler(ByVal sender As Object, ByVal e As InventoryOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub LockUnitOperationCompletedEventHandler(ByVal sender As Object, ByVal e As LockUnitOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub LoginUserOperationCompletedEventHandler(ByVal sender As Object, ByVal e As LoginUserOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub LogoutUserOperationCompletedEventHandler(ByVal sender As Object, ByVal e As LogoutUserOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub OccupyOperationCompletedEventHandler(ByVal sender As Object, ByVal e As OccupyOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub OpenExitCoverOperationCompletedEventHandler(ByVal sender As Object, ByVal e As OpenExitCoverOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub OpenOperationCompletedEventHandler(ByVal sender As Object, ByVal e As OpenOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub PowerControlOperationCompletedEventHandler(ByVal sender As Object, ByVal e As PowerControlOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub RefreshSalesTotalOperationCompletedEventHandler(ByVal sender As Object, ByVal e As RefreshSalesTotalOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub RegisterEventOperationCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterEventOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub ReleaseOperationCompletedEventHandler(ByVal sender As Object, ByVal e As ReleaseOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub ReplenishmentFromEntranceCancelOperationCompletedEventHandler(ByVal sender As Object, ByVal e As ReplenishmentFromEntranceCancelOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub ResetOperationCompletedEventHandler(ByVal sender As Object, ByVal e As ResetOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub ReturnCashOperationCompletedEventHandler(ByVal sender As Object, ByVal e As ReturnCashOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub RomVersionOperationCompletedEventHandler(ByVal sender As Object, ByVal e As RomVersionOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub SetExchangeRateOperationCompletedEventHandler(ByVal sender As Object, ByVal e As SetExchangeRateOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub StartCashinOperationCompletedEventHandler(ByVal sender As Object, ByVal e As StartCashinOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub StartDownloadOperationCompletedEventHandler(ByVal sender As Object, ByVal e As StartDownloadOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub StartLogreadOperationCompletedEventHandler(ByVal sender As Object, ByVal e As StartLogreadOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub StartReplenishmentFromCassetteOperationCompletedEventHandler(ByVal sender As Object, ByVal e As StartReplenishmentFromCassetteOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub StartReplenishmentFromEntranceOperationCompletedEventHandler(ByVal sender As Object, ByVal e As StartReplenishmentFromEntranceOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub UnLockUnitOperationCompletedEventHandler(ByVal sender As Object, ByVal e As UnLockUnitOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub UnRegisterEventOperationCompletedEventHandler(ByVal sender As Object, ByVal e As UnRegisterEventOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub UpdateManualDepositTotalOperationCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateManualDepositTotalOperationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub UpdateSettingFileOperationCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateSettingFileOperationCompletedEventArgs)
    
End Namespace
