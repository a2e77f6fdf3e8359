''' <summary>
''' Element filters sent as the ElementFilter Integer of the list calls. The values are flags:
''' 1 template, 2 cost, 4 instance with its geo detail within alternatives, 8 names and
''' descriptions, 16 descriptions of DSG items, 32 instance alternatives and geo detail as
''' siblings, 128 DSG items, 256 odometer with CLM and ROR info.
''' </summary>
Friend Enum AssemblyExpansionOption
    AssemblyNoSubAssemblies = 0
    TemplateWithinCostInstanceGeoDetailWithinAlt = 7
    TemplateWithinNameWithinCostInstanceGeoDetailWithinAlt = 15
    TemplateWithinCostInstanceAltAndGeoDetail = 39
    TemplateWithinNameWithinCostInstanceAltAndGeoDetail = 47
    TemplateWithinCostInstanceGeoDetailWithinAltWithinDSGItem = 135
    TemplateWithinNameWithinCostInstanceGeoDetailWithinAltWithinDSGItem = 143
    TemplateWithinDescriptionWithinDSGItem = 144
    TemplateWithinOdometerWithinCLMInfoWithinRORInfo = 256
End Enum

''' <summary>
''' 1 template, 2 item instance, 4 geo detail within alternatives, 8 tag info, 16 idents.
''' </summary>
Friend Enum ItemTemplateExpansionOption
    TemplateWithinItemInstanceGeoDetailWithinAlt = 7
    TemplateWithinItemInstanceGeoDetailWithinAltWithinTagInfoWithinIdents = 31
End Enum

''' <summary>
''' 1 reference, 2 cost, 4 instance with its geo detail within alternatives, 8 names, 16 idents,
''' 32 products, 64 tag info, 128 resource info.
''' </summary>
Friend Enum ItemInstanceExpansionOption
    InstanceReferenceOnly = 1
    InstanceWithinCostInstanceGeoDetailWithinAlt = 6
    InstanceWithinNameWithinCostInstanceGeoDetailWithinAlt = 14
    InstanceWithinCostInstanceGeoDetailWithinAltWithinIdentsAndProdsAndTagInfoAndResourceInfo = 246
End Enum

''' <summary>
''' 1 codes, 2 descriptions.
''' </summary>
Friend Enum LocationDetailOption
    LocationCodesOnly = 1
    DetailsWithDescription = 3
End Enum

''' <summary>
''' 1 codes, 2 descriptions.
''' </summary>
Friend Enum GroupDetailOption
    GroupCodesOnly = 1
    DetailsWithDescription = 3
End Enum
