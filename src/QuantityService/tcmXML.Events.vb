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
        Public Event createSessionWithCredentialsCompleted As createSessionWithCredentialsCompletedEventHandler
        
        ''' <summary>
        ''' Handlers are held by this client instance, so a subscriber stays reachable for as long
        ''' as the client does unless it is detached with RemoveHandler.
        ''' </summary>
        Public Event createSessionCompleted As createSessionCompletedEventHandler
        
        ''' <summary>
        ''' When several handlers are attached, they run one after another in the order they were
        ''' added, and an exception thrown by one skips the handlers after it.
        ''' </summary>
        Public Event killSessionCompleted As killSessionCompletedEventHandler
        
        ''' <summary>
        ''' The event belongs to the instance, so handlers attached to one tcmXML object are not
        ''' called for calls made through another.
        ''' </summary>
        Public Event getVersionCompleted As getVersionCompletedEventHandler
        
        Public Event getProjectListCompleted As getProjectListCompletedEventHandler
        
        ''' <summary>
        ''' getProjectList, getProjectList2 and getProjectList3 each have their own event and
        ''' delegate type. A handler on one is not called when another completes.
        ''' </summary>
        Public Event getProjectList2Completed As getProjectList2CompletedEventHandler
        
        ''' <summary>
        ''' A handler must match the signature of getProjectList3CompletedEventHandler. It cannot
        ''' share a method with the other list events unless the delegate signatures match.
        ''' </summary>
        Public Event getProjectList3Completed As getProjectList3CompletedEventHandler
        
        Public Event getProjectUnitsCompleted As getProjectUnitsCompletedEventHandler
        
        Public Event getProjectCalculationListCompleted As getProjectCalculationListCompletedEventHandler
        
        Public Event getCostGroupListCompleted As getCostGroupListCompletedEventHandler
        
        Public Event getLocationListCompleted As getLocationListCompletedEventHandler
        
        ''' <summary>
        ''' Separate from getLocationListCompleted, so code that uses both calls must subscribe to
        ''' both.
        ''' </summary>
        Public Event getLocationList2Completed As getLocationList2CompletedEventHandler
        
        Public Event getSpaceListCompleted As getSpaceListCompletedEventHandler
        
        Public Event getGroupListCompleted As getGroupListCompletedEventHandler
        
        ''' <summary>
        ''' Separate from the Child variant below. Subscribing to one does not cover the other.
        ''' </summary>
        Public Event getAssemblyQuantityTemplateListCompleted As getAssemblyQuantityTemplateListCompletedEventHandler
        
        Public Event getChildAssemblyQuantityTemplateListCompleted As getChildAssemblyQuantityTemplateListCompletedEventHandler
        
        ''' <summary>
        ''' A distinct event from getChildAssemblyQuantityTemplateListCompleted, even though the two
        ''' names differ only by Template.
        ''' </summary>
        Public Event getChildAssemblyQuantityListCompleted As getChildAssemblyQuantityListCompletedEventHandler
        
        Public Event getAssemblyQuantityListCompleted As getAssemblyQuantityListCompletedEventHandler
        
        Public Event getAssemblyInstanceListCompleted As getAssemblyInstanceListCompletedEventHandler
        
        ''' <summary>
        ''' Separate from getAssemblyInstanceListCompleted, so single-instance and list calls report
        ''' through different handlers.
        ''' </summary>
        Public Event getAssemblyInstanceCompleted As getAssemblyInstanceCompletedEventHandler
        
        Public Event getChildItemQuantityListCompleted As getChildItemQuantityListCompletedEventHandler
        
        Public Event getChildItemQuantityTemplateListCompleted As getChildItemQuantityTemplateListCompletedEventHandler
        
        Public Event getItemQuantityTemplateListCompleted As getItemQuantityTemplateListCompletedEventHandler
        
        ''' <summary>
        ''' Declared in this partial class, so any part of tcmXML can raise it with RaiseEvent. Code
        ''' outside the class can only attach or detach handlers.
        ''' </summary>
        Public Event getItemListCompleted As getItemListCompletedEventHandler
        
        ''' <summary>
        ''' The set and add events report saves. Attach handlers before starting the call: a raised
        ''' event is not replayed to handlers added later, so a late handler never learns the save
        ''' finished.
        ''' </summary>
        Public Event setExternalDataCompleted As setExternalDataCompletedEventHandler
        
        ''' <summary>
        ''' Paired with setExternalDataCompleted above. A handler on one does not see completions of
        ''' the other.
        ''' </summary>
        Public Event getExternalDataCompleted As getExternalDataCompletedEventHandler
        
        Public Event clearScheduleLockCompleted As clearScheduleLockCompletedEventHandler
        
        ''' <summary>
        ''' Separate from clearScheduleLockCompleted, so code that clears a lock and then lists
        ''' locks needs a handler on each event.
        ''' </summary>
        Public Event getScheduleLockListCompleted As getScheduleLockListCompletedEventHandler
        
        Public Event getScheduleResourceLibraryListCompleted As getScheduleResourceLibraryListCompletedEventHandler
        
        ''' <summary>
        ''' Handlers attached here are not called for getScheduleResourceLibraryList completions,
        ''' since each call has its own event.
        ''' </summary>
        Public Event getTaskTemplateLibraryListCompleted As getTaskTemplateLibraryListCompletedEventHandler
        
        ''' <summary>
        ''' Separate from the set counterpart two lines below, so reading and saving by location
        ''' report through different handlers.
        ''' </summary>
        Public Event getScheduleTaskListByLocationCompleted As getScheduleTaskListByLocationCompletedEventHandler
        
        Public Event setScheduleTaskListByLocationCompleted As setScheduleTaskListByLocationCompletedEventHandler
        
        Public Event addLocationListCompleted As addLocationListCompletedEventHandler
        
        ''' <summary>
        ''' Distinct from getGroupListCompleted, even though both names end in GroupList.
        ''' </summary>
        Public Event getProjectGroupListCompleted As getProjectGroupListCompletedEventHandler
        
        ''' <summary>
        ''' Distinct from getExternalDataCompleted, so handlers for the single and list calls are
        ''' attached separately.
        ''' </summary>
        Public Event getExternalDataListCompleted As getExternalDataListCompletedEventHandler
        
        '''<remarks/>
        Public Event deleteExternalDataCompleted As deleteExternalDataCompletedEventHandler

        '''<remarks/>
        Public Event setAssemblyTemplateListCompleted As setAssemblyTemplateListCompletedEventHandler

        '''<remarks/>
        Public Event setAssemblyQuantityListCompleted As setAssemblyQuantityListCompletedEventHandler

        '''<remarks/>
        Public Event setAssemblyQuantityListByLocationCompleted As setAssemblyQuantityListByLocationCompletedEventHandler

        '''<remarks/>
        Public Event deleteQuantitiesCompleted As deleteQuantitiesCompletedEventHandler

        '''<remarks/>
        Public Event clearExistingQuantitiesCompleted As clearExistingQuantitiesCompletedEventHandler

        '''<remarks/>
        Public Event getSourceListCompleted As getSourceListCompletedEventHandler

        '''<remarks/>
        Public Event addChildAssemblyTemplateListCompleted As addChildAssemblyTemplateListCompletedEventHandler

        '''<remarks/>
        Public Event setChildAssemblyTemplateListCompleted As setChildAssemblyTemplateListCompletedEventHandler

        '''<remarks/>
        Public Event addAssemblyTemplateListCompleted As addAssemblyTemplateListCompletedEventHandler

        '''<remarks/>
        Public Event addAssemblyTemplateList2Completed As addAssemblyTemplateList2CompletedEventHandler

        '''<remarks/>
        Public Event deleteAssemblyTemplatesCompleted As deleteAssemblyTemplatesCompletedEventHandler

        '''<remarks/>
        Public Event getNrOfActiveProjectsCompleted As getNrOfActiveProjectsCompletedEventHandler

        '''<remarks/>
        Public Event setProjectActiveCompleted As setProjectActiveCompletedEventHandler

        '''<remarks/>
        Public Event getProjectTagNamesCompleted As getProjectTagNamesCompletedEventHandler

        '''<remarks/>
        Public Event addProjectTagNamesCompleted As addProjectTagNamesCompletedEventHandler

        '''<remarks/>
        Public Event deleteProjectTagNamesCompleted As deleteProjectTagNamesCompletedEventHandler

        '''<remarks/>
        Public Event addProjectCompleted As addProjectCompletedEventHandler

        '''<remarks/>
        Public Event deleteProjectCompleted As deleteProjectCompletedEventHandler

        '''<remarks/>
        Public Event deleteLocationsCompleted As deleteLocationsCompletedEventHandler

    End Class
    
End Namespace
