''' <summary>
''' The reader's view model, set when it is made, for the views that load a document into it.
''' </summary>
Public Module ModMainViewCommandHelper
    Public glMainViewModel As ViewModels.MainViewModel
End Module
