'*********************************************************************************
'*** Simplfy Parent primary interface via partial class 'Implements':            *
'**    Some more complex members of an interface incur redundant code lines, this *
'**   is an option to simplify the process of implimenting from a core primary   *
'**   interface, while still adhering to the safe and proper virtual procedures.*
'*********************************************************************************
'Don't confuse your editor (or other developers) by mixing default public methods
' and interface methods; simple is NOT always better.
'Note, if the default methods in your class had mulitple arguments, they would
' be "passed through" to the "core" interface.
'We don't need this here since we implimented the default interface directly,
' and it has no difference in parameters or return values:
Partial Public Class ClsFileOP
End Class
