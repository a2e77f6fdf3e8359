Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace QuantityService
    
    Partial Public Class tcmXML
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each event reports the completion of one asynchronous call. Subscribers attach with
        ''' AddHandler or with a Handles clause on a WithEvents field, so renaming an event breaks
        ''' those Handles clauses at compile time. In Visual Basic, raising an event with no handler
        ''' attached does nothing.
        ''' </summary>
        Public Event getGroupListCompleted As getGroupListCompletedEventHandler
        
        Public Event getAssemblyQuantityTemplateListCompleted As getAssemblyQuantityTemplateListCompletedEventHandler
        
        Public Event getChildAssemblyQuantityTemplateListCompleted As getChildAssemblyQuantityTemplateListCompletedEventHandler
        
        Public Event getChildAssemblyQuantityListCompleted As getChildAssemblyQuantityListCompletedEventHandler
        
        Public Event getAssemblyQuantityListCompleted As getAssemblyQuantityListCompletedEventHandler
        
        Public Event getAssemblyInstanceListCompleted As getAssemblyInstanceListCompletedEventHandler
        
        Public Event getAssemblyInstanceCompleted As getAssemblyInstanceCompletedEventHandler
        
        Public Event getChildItemQuantityListCompleted As getChildItemQuantityListCompletedEventHandler
        
        Public Event getChildItemQuantityTemplateListCompleted As getChildItemQuantityTemplateListCompletedEventHandler
        
        Public Event getItemQuantityTemplateListCompleted As getItemQuantityTemplateListCompletedEventHandler
        
        Public Event getItemListCompleted As getItemListCompletedEventHandler
        
        ''' <summary>
        ''' The set and add events report saves. Attach handlers before starting the call: a raised
        ''' event is not replayed to handlers added later, so a late handler never learns the save
        ''' finished.
        ''' </summary>
        Public Event setExternalDataCompleted As setExternalDataCompletedEventHandler
        
        Public Event getExternalDataCompleted As getExternalDataCompletedEventHandler
        
        Public Event clearScheduleLockCompleted As clearScheduleLockCompletedEventHandler
        
        Public Event getScheduleLockListCompleted As getScheduleLockListCompletedEventHandler
        
        Public Event getScheduleResourceLibraryListCompleted As getScheduleResourceLibraryListCompletedEventHandler
        
        Public Event getTaskTemplateLibraryListCompleted As getTaskTemplateLibraryListCompletedEventHandler
        
        Public Event getScheduleTaskListByLocationCompleted As getScheduleTaskListByLocationCompletedEventHandler
        
        Public Event setScheduleTaskListByLocationCompleted As setScheduleTaskListByLocationCompletedEventHandler
        
        Public Event addLocationListCompleted As addLocationListCompletedEventHandler
        
        Public Event getProjectGroupListCompleted As getProjectGroupListCompletedEventHandler
        
        Public Event getExternalDataListCompleted As getExternalDataListCompletedEventHandler
        
    End Class
    
End Namespace
