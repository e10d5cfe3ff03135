Imports IBelneTro
Imports IVelraNo_3_0_0
Imports IVelraNo_3_0_1
Imports IVelraNo_3_0_2

'Defines the COM identifiers for the class (ClassId, InterfaceId, EventsId):
'DO NOT CHANGE until moving to a new ASSEMBLY:
'IF PUBLIC METHODS ARE MODIFIED, PUBLIC INTERFACES *MUST* BE CHANGED!!!
'   1) If you DON'T need the methods, then leave this unchanged; the new methods 
'   will NOT be accessible from COM
'   1a) If you need these methods from COM clients, but have no intention of changing the API
'   again, increment the minor/revision numbers only, leave this unchanged, and use multiple 
' interfaces. This is an evolutionary change (i.e. backwards compatible)
'   2) If you MUST break backwards compatibility, then create a new ASSEMBLY, change the ClassID,
'   the Version numbers, and the InterfaceID (ALL sequentially)
<ComClass("8b894fea-db88-4f25-822f-f77d9a4ec4b9", "97c88d05-f98f-4140-b7ba-651a0168d97d", "446f1c37-75f9-4a35-bd5f-d3eaf315fe71")>
Public Class ClsFileOP
	''' <summary>
	''' All options and queued file lists live in this one library object, so every interface
	''' wrapper reads and writes the same state.
	''' </summary>
	Private _obj As VelraNo.ClsFileOP

	Public Sub New()
		' COM clients create the class through a public parameterless constructor. The wrapped
		' object is made here and is never replaced afterwards.
		_obj = New VelraNo.ClsFileOP()
	End Sub

	Public Property AllowUndo() As Boolean
		Get
			Return _obj.AllowUndo
		End Get
		Set(ByVal Value As Boolean)
			_obj.AllowUndo = Value
		End Set
	End Property

	Public Property ConfirmMakeDir() As Boolean
		Get
			Return _obj.ConfirmMakeDir
		End Get
		Set(ByVal Value As Boolean)
			_obj.ConfirmMakeDir = Value
		End Set
	End Property

	Public Property ConfirmOperation() As Boolean
		Get
			Return _obj.ConfirmOperation
		End Get
		Set(ByVal Value As Boolean)
			_obj.ConfirmOperation = Value
		End Set
	End Property

	Public Property CustomText() As String
		Get
			Return _obj.CustomText
		End Get
		Set(ByVal Value As String)
			_obj.CustomText = Value
		End Set
	End Property

	Public Property IncludeDirectories() As Boolean
		Get
			Return _obj.IncludeDirectories
		End Get
		Set(ByVal Value As Boolean)
			_obj.IncludeDirectories = Value
		End Set
	End Property

	Public Property ParentWnd() As Integer
		Get
			' The handle narrows to 32 bits here, and a value outside Integer range raises
			' OverflowException rather than being cut short.
			Return CInt(_obj.ParentWnd)
		End Get
		Set(ByVal Value As Integer)
			' Widening keeps the sign, so an Integer of -1 becomes an IntPtr of -1.
			_obj.ParentWnd = CType(Value, IntPtr)
		End Set
	End Property

	Public Property RenameOnCollision() As Boolean
		Get
			Return _obj.RenameOnCollision
		End Get
		Set(ByVal Value As Boolean)
			_obj.RenameOnCollision = Value
		End Set
	End Property

	Public Property SilentMode() As Boolean
		Get
			Return _obj.SilentMode
		End Get
		Set(ByVal Value As Boolean)
			_obj.SilentMode = Value
		End Set
	End Property

	''' <summary>
	''' Each operation returns the library's result unchanged, and nothing in this wrapper
	''' clears the queued lists.
	''' </summary>
	Public Function MoveFiles() As Boolean
		Return _obj.MoveFiles()
	End Function

	Public Function CopyFiles() As Boolean
		Return _obj.CopyFiles()
	End Function

	Public Function DeleteFiles() As Boolean
		Return _obj.DeleteFiles()
	End Function

	Public Function RenameFiles() As Boolean
		Return _obj.RenameFiles()
	End Function

	Public Sub ClearSourceFiles()
		_obj.ClearSourceFiles()
	End Sub

	''' <summary>
	''' ByRef matches the AddSourceFile wrappers of the versioned interfaces, which pass their
	''' argument on ByRef.
	''' </summary>
	Public Sub AddSourceFile(ByRef sFilename As String)
		_obj.AddSourceFile(sFilename)
	End Sub

	Public Sub ClearDestFiles()
		_obj.ClearDestFiles()
	End Sub

	Public Sub AddDestFile(ByRef sFilename As String)
		_obj.AddDestFile(sFilename)
	End Sub

	Public Sub ClearFiles()
		_obj.ClearFiles()
	End Sub

	Public Sub AddFiles(sOrigin As String, sDestination As String)
		_obj.AddFiles(sOrigin, sDestination)
	End Sub
End Class
