' Declares how callers get an IMasterLicensesWebservice client and how they hand it back to be
' closed when they are done with it.
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.ServiceModel.Security

Public Interface IServiceFactory
    Function CreateMasterLicensesWebservice() As IMasterLicensesWebservice

    ''' <summary>
    ''' Close the channel.
    ''' </summary>
    Sub CloseAndDispose(ByVal WebService As IMasterLicensesWebservice)

End Interface
