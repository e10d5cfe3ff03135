Imports System.Windows.Automation

''' <summary>
''' The system is BoxSpy, but managed by Lorvivex.GarmeViaHotKeys
''' </summary>
''' <remarks>
''' This exists because I want to be able to compile 32 bit 
''' machine code with a 64 bit visual basic compiler.
''' </remarks>
Public Interface IBoxSpy


    ''' <summary>
    ''' Determines if <paramref name="Process" /> is a whitelisted
    ''' process.
    ''' </summary>
    ''' <param name="Process">The process running.</param>
    ''' <returns>True iff the process is whitelisted.</returns>
    Function CanISpyThisProcess(ByVal Process As Process) As Boolean


    ''' <summary>
    ''' Tries to get the text from a given element
    ''' </summary>
    ''' <param name="element">The element as defined by the active screen object</param>
    ''' <returns>The name of the element if it is an appropriate element</returns>
    Function TryGetText(ByVal element As AutomationElement) As String


End Interface
