' Binds the members of four interfaces (IBelneTro.ClsFileOP and the IFileOP interfaces from
' IVelraNo_3_0_0, IVelraNo_3_0_1 and IVelraNo_3_0_2) to the class's own public members. Each
' interface gets its own group of methods and properties. Each group carries a version suffix so
' that no two names collide. Each member forwards straight to the unsuffixed member of the same
' name. Those members in turn forward to one wrapped VelraNo.ClsFileOP instance, so file lists and
' flags set through any interface are seen through every other. The groups are identical apart
' from the interface they implement.
Imports System.Runtime.InteropServices
Imports IBelneTro
Imports IVelraNo_3_0_0
Imports IVelraNo_3_0_1
Imports IVelraNo_3_0_2

'This is an example of the hacks needed to support legacy binary-compatible VB6 updates.
' This is EVIL. Do not repeat this, and use at your own risk. The best support in years to come
' IS to copy and paste code, which uses COM and NOT VB6-specific package imports and other 
' imposed limitations.
' The only good reason to do this is to ALLOW legacy software to be updated without changing the 
' GUID of the originally compiled control. The problem with updating any COM ASSEMBLY is the GUID
' must then be changed and with that, any client code must be versioned as well.
' The only optimized way to update legacy code (though, as previously said NOT recommended), is
' to add yet another interface and publish new members there.
' Warning, you will note the lines longer than 80 characters, the code "qualifications" are much too
' long to "look good" in one line here. However... the need to be 100% compatible means just THAT!
' See the IBelneTro assembly for a real-world example of the cost of versioning.
Partial Public Class ClsFileOP
	Implements IBelneTro.ClsFileOP, IVelraNo_3_0_0.IFileOP, IVelraNo_3_0_1.IFileOP, IVelraNo_3_0_2.IFileOP
	'---------------------------------------------------
	' NEW MAJOR Interfaces properties and methods:
	'---------------------------------------------------
	'NO NEW PROPERTIES

	Public Sub AddDestFile_2_0_1(ByRef sFilename As String) Implements IBelneTro.ClsFileOP.AddDestFile
		' The version suffix only keeps this name distinct from the other groups; through
		' IBelneTro.ClsFileOP the member is still AddDestFile.
		AddDestFile(sFilename)
	End Sub

	Public Overloads Sub AddFiles_2_0_1(sOrigin As String, sDestination As String) Implements IBelneTro.ClsFileOP.AddFiles
		' Both paths go in one call to the class's AddFiles, which hands them to the wrapped
		' object in the same order.
		AddFiles(sOrigin, sDestination)
	End Sub

	''' <summary>
	''' ByRef must stay, because Implements requires each parameter's passing mechanism to match the
	''' interface member; changing it here or in the interface alone stops the build.
	''' </summary>
	Public Sub AddSourceFile_2_0_1(ByRef sFilename As String) Implements IBelneTro.ClsFileOP.AddSourceFile
		AddSourceFile(sFilename)
	End Sub

	Property AllowUndo_2_0_1() As Boolean Implements IBelneTro.ClsFileOP.AllowUndo
		Get
			' AllowUndo here resolves to the unsuffixed public property of this class, not to this
			' property, so the getter does not recurse; every property below relies on the same
			' name lookup.
			Return AllowUndo
		End Get
		Set(ByVal value As Boolean)
			' The value lands on the one wrapped object, so a later read through any of the four
			' interfaces or the class itself returns it.
			AllowUndo = value
		End Set
	End Property

	Public Sub ClearDestFiles_2_0_1() Implements IBelneTro.ClsFileOP.ClearDestFiles
		' Clearing acts on the shared wrapped object, so files added through another interface are
		' cleared too.
		ClearDestFiles()
	End Sub

	Public Overloads Sub ClearFiles_2_0_1() Implements IBelneTro.ClsFileOP.ClearFiles
		ClearFiles()
	End Sub

	Public Sub ClearSourceFiles_2_0_1() Implements IBelneTro.ClsFileOP.ClearSourceFiles
		ClearSourceFiles()
	End Sub

	Property ConfirmMakeDir_2_0_1() As Boolean Implements IBelneTro.ClsFileOP.ConfirmMakeDir
		Get
			Return ConfirmMakeDir
		End Get
		Set(ByVal value As Boolean)
			ConfirmMakeDir = value
		End Set
	End Property

	Property ConfirmOperation_2_0_1() As Boolean Implements IBelneTro.ClsFileOP.ConfirmOperation
		Get
			Return ConfirmOperation
		End Get
		Set(ByVal value As Boolean)
			ConfirmOperation = value
		End Set
	End Property

	''' <summary>
	''' The Boolean comes back unchanged from the wrapped object; nothing here catches exceptions,
	''' so any it raises propagates to the caller.
	''' </summary>
	Public Function CopyFiles_2_0_1() As Boolean Implements IBelneTro.ClsFileOP.CopyFiles
		Return CopyFiles()
	End Function

	Property CustomText_2_0_1() As String Implements IBelneTro.ClsFileOP.CustomText
		Get
			Return CustomText
		End Get
		Set(ByVal value As String)
			' CustomText passes through as given, Nothing included; this layer does not substitute
			' a default.
			CustomText = value
		End Set
	End Property

	Public Overloads Function DeleteFiles_2_0_1() As Boolean Implements IBelneTro.ClsFileOP.DeleteFiles
		Return DeleteFiles()
	End Function

	Property IncludeDirectories_2_0_1() As Boolean Implements IBelneTro.ClsFileOP.IncludeDirectories
		Get
			Return IncludeDirectories
		End Get
		Set(ByVal value As Boolean)
			IncludeDirectories = value
		End Set
	End Property

	Public Function MoveFiles_2_0_1() As Boolean Implements IBelneTro.ClsFileOP.MoveFiles
		Return MoveFiles()
	End Function

	Property ParentWnd_2_0_1() As Integer Implements IBelneTro.ClsFileOP.ParentWnd
		Get
			' The Integer here is what the class property produces by narrowing, with CInt, the
			' IntPtr it got from the wrapped object.
			Return ParentWnd
		End Get
		Set(ByVal value As Integer)
			' On set, the class property widens the Integer to IntPtr before storing it, so a
			' value set here reads back unchanged.
			ParentWnd = value
		End Set
	End Property

	Public Function RenameFiles_2_0_1() As Boolean Implements IBelneTro.ClsFileOP.RenameFiles
		Return RenameFiles()
	End Function

	Property RenameOnCollision_2_0_1() As Boolean Implements IBelneTro.ClsFileOP.RenameOnCollision
		Get
			Return RenameOnCollision
		End Get
		Set(ByVal value As Boolean)
			RenameOnCollision = value
		End Set
	End Property

	''' <summary>
	''' None of these suffixed properties holds state of its own; the only stored value is inside
	''' the wrapped object reached through the class's properties.
	''' </summary>
	Property SilentMode_2_0_1() As Boolean Implements IBelneTro.ClsFileOP.SilentMode
		Get
			Return SilentMode
		End Get
		Set(ByVal value As Boolean)
			SilentMode = value
		End Set
	End Property


	'---------------------------------------------------
	' VB6 support via explicit method-to-delegate:
	'---------------------------------------------------
	Public Sub AddDestFile_3_0_0(ByRef sFilename As String) Implements IVelraNo_3_0_0.IFileOP.AddDestFile
		' The IVelraNo_3_0_0 group repeats the IBelneTro forwarding member for member; only the
		' Implements targets differ, so a change to a core member reaches every group at once.
		AddDestFile(sFilename)
	End Sub

	''' <summary>
	''' sOrigin and sDestination are declared without ByRef, so they pass by value; the interface
	''' member must declare them the same way.
	''' </summary>
	Public Overloads Sub AddFiles_3_0_0(sOrigin As String, sDestination As String) Implements IVelraNo_3_0_0.IFileOP.AddFiles
		AddFiles(sOrigin, sDestination)
	End Sub
	Public Sub AddSourceFile_3_0_0(ByRef sFilename As String) Implements IVelraNo_3_0_0.IFileOP.AddSourceFile
		AddSourceFile(sFilename)
	End Sub

	Property AllowUndo_3_0_0() As Boolean Implements IVelraNo_3_0_0.IFileOP.AllowUndo
		Get
			Return AllowUndo
		End Get
		Set(ByVal value As Boolean)
			AllowUndo = value
		End Set
	End Property

	Public Sub ClearDestFiles_3_0_0() Implements IVelraNo_3_0_0.IFileOP.ClearDestFiles
		ClearDestFiles()
	End Sub

	Public Overloads Sub ClearFiles_3_0_0() Implements IVelraNo_3_0_0.IFileOP.ClearFiles
		ClearFiles()
	End Sub

	Public Sub ClearSourceFiles_3_0_0() Implements IVelraNo_3_0_0.IFileOP.ClearSourceFiles
		ClearSourceFiles()
	End Sub

	Property ConfirmMakeDir_3_0_0() As Boolean Implements IVelraNo_3_0_0.IFileOP.ConfirmMakeDir
		Get
			Return ConfirmMakeDir
		End Get
		Set(ByVal value As Boolean)
			ConfirmMakeDir = value
		End Set
	End Property

	Property ConfirmOperation_3_0_0() As Boolean Implements IVelraNo_3_0_0.IFileOP.ConfirmOperation
		Get
			Return ConfirmOperation
		End Get
		Set(ByVal value As Boolean)
			ConfirmOperation = value
		End Set
	End Property

	Public Function CopyFiles_3_0_0() As Boolean Implements IVelraNo_3_0_0.IFileOP.CopyFiles
		' In every group, CopyFiles, MoveFiles, DeleteFiles and RenameFiles return the class's
		' Boolean directly, with no extra checks.
		Return CopyFiles()
	End Function

	Property CustomText_3_0_0() As String Implements IVelraNo_3_0_0.IFileOP.CustomText
		Get
			Return CustomText
		End Get
		Set(ByVal value As String)
			CustomText = value
		End Set
	End Property

	Public Overloads Function DeleteFiles_3_0_0() As Boolean Implements IVelraNo_3_0_0.IFileOP.DeleteFiles
		Return DeleteFiles()
	End Function

	''' <summary>
	''' IncludeDirectories is a plain Boolean pass-through; no other flag is adjusted when it
	''' changes.
	''' </summary>
	Property IncludeDirectories_3_0_0() As Boolean Implements IVelraNo_3_0_0.IFileOP.IncludeDirectories
		Get
			Return IncludeDirectories
		End Get
		Set(ByVal value As Boolean)
			IncludeDirectories = value
		End Set
	End Property

	Public Function MoveFiles_3_0_0() As Boolean Implements IVelraNo_3_0_0.IFileOP.MoveFiles
		Return MoveFiles()
	End Function

	Property ParentWnd_3_0_0() As Integer Implements IVelraNo_3_0_0.IFileOP.ParentWnd
		Get
			Return ParentWnd
		End Get
		Set(ByVal value As Integer)
			' A Set through IVelraNo_3_0_0.IFileOP.ParentWnd and a Get through
			' IBelneTro.ClsFileOP.ParentWnd see the same handle, since both reach the single
			' wrapped object.
			ParentWnd = value
		End Set
	End Property

	Public Function RenameFiles_3_0_0() As Boolean Implements IVelraNo_3_0_0.IFileOP.RenameFiles
		Return RenameFiles()
	End Function

	Property RenameOnCollision_3_0_0() As Boolean Implements IVelraNo_3_0_0.IFileOP.RenameOnCollision
		Get
			Return RenameOnCollision
		End Get
		Set(ByVal value As Boolean)
			RenameOnCollision = value
		End Set
	End Property

	Property SilentMode_3_0_0() As Boolean Implements IVelraNo_3_0_0.IFileOP.SilentMode
		Get
			Return SilentMode
		End Get
		Set(ByVal value As Boolean)
			SilentMode = value
		End Set
	End Property

	'---------------------------------------------------
	' VB6 support via explicit method-to-delegate:
	'---------------------------------------------------
	Public Sub AddDestFile_3_0_1(ByRef sFilename As String) Implements IVelraNo_3_0_1.IFileOP.AddDestFile
		' The IVelraNo_3_0_1 group depends on its interface being listed in the class's Implements
		' clause; dropping either that entry or this group alone stops the build.
		AddDestFile(sFilename)
	End Sub

	Public Overloads Sub AddFiles_3_0_1(sOrigin As String, sDestination As String) Implements IVelraNo_3_0_1.IFileOP.AddFiles
		AddFiles(sOrigin, sDestination)
	End Sub
	Public Sub AddSourceFile_3_0_1(ByRef sFilename As String) Implements IVelraNo_3_0_1.IFileOP.AddSourceFile
		AddSourceFile(sFilename)
	End Sub

	Property AllowUndo_3_0_1() As Boolean Implements IVelraNo_3_0_1.IFileOP.AllowUndo
		Get
			Return AllowUndo
		End Get
		Set(ByVal value As Boolean)
			AllowUndo = value
		End Set
	End Property

	Public Sub ClearDestFiles_3_0_1() Implements IVelraNo_3_0_1.IFileOP.ClearDestFiles
		ClearDestFiles()
	End Sub

	Public Overloads Sub ClearFiles_3_0_1() Implements IVelraNo_3_0_1.IFileOP.ClearFiles
		' ClearFiles, ClearSourceFiles and ClearDestFiles stay separate members, each mapped to
		' its own interface slot, although all three forward to the same wrapped object.
		ClearFiles()
	End Sub

	Public Sub ClearSourceFiles_3_0_1() Implements IVelraNo_3_0_1.IFileOP.ClearSourceFiles
		ClearSourceFiles()
	End Sub

	Property ConfirmMakeDir_3_0_1() As Boolean Implements IVelraNo_3_0_1.IFileOP.ConfirmMakeDir
		Get
			Return ConfirmMakeDir
		End Get
		Set(ByVal value As Boolean)
			ConfirmMakeDir = value
		End Set
	End Property

	Property ConfirmOperation_3_0_1() As Boolean Implements IVelraNo_3_0_1.IFileOP.ConfirmOperation
		Get
			Return ConfirmOperation
		End Get
		Set(ByVal value As Boolean)
			ConfirmOperation = value
		End Set
	End Property

	Public Function CopyFiles_3_0_1() As Boolean Implements IVelraNo_3_0_1.IFileOP.CopyFiles
		Return CopyFiles()
	End Function

	Property CustomText_3_0_1() As String Implements IVelraNo_3_0_1.IFileOP.CustomText
		Get
			Return CustomText
		End Get
		Set(ByVal value As String)
			CustomText = value
		End Set
	End Property

	Public Overloads Function DeleteFiles_3_0_1() As Boolean Implements IVelraNo_3_0_1.IFileOP.DeleteFiles
		Return DeleteFiles()
	End Function

	Property IncludeDirectories_3_0_1() As Boolean Implements IVelraNo_3_0_1.IFileOP.IncludeDirectories
		Get
			Return IncludeDirectories
		End Get
		Set(ByVal value As Boolean)
			IncludeDirectories = value
		End Set
	End Property

	Public Function MoveFiles_3_0_1() As Boolean Implements IVelraNo_3_0_1.IFileOP.MoveFiles
		Return MoveFiles()
	End Function

	Property ParentWnd_3_0_1() As Integer Implements IVelraNo_3_0_1.IFileOP.ParentWnd
		Get
			Return ParentWnd
		End Get
		Set(ByVal value As Integer)
			ParentWnd = value
		End Set
	End Property

	Public Function RenameFiles_3_0_1() As Boolean Implements IVelraNo_3_0_1.IFileOP.RenameFiles
		Return RenameFiles()
	End Function

	Property RenameOnCollision_3_0_1() As Boolean Implements IVelraNo_3_0_1.IFileOP.RenameOnCollision
		Get
			Return RenameOnCollision
		End Get
		Set(ByVal value As Boolean)
			RenameOnCollision = value
		End Set
	End Property

	Property SilentMode_3_0_1() As Boolean Implements IVelraNo_3_0_1.IFileOP.SilentMode
		Get
			Return SilentMode
		End Get
		Set(ByVal value As Boolean)
			SilentMode = value
		End Set
	End Property
	'---------------------------------------------------
	' VB6 support via explicit method-to-delegate:
	'---------------------------------------------------
	Public Sub AddDestFile_3_0_2(ByRef sFilename As String) Implements IVelraNo_3_0_2.IFileOP.AddDestFile
		' The IVelraNo_3_0_2 group is the last one; a further interface version would need its own
		' suffixed copy of every member, with Implements pointing at the new interface.
		AddDestFile(sFilename)
	End Sub

	Public Overloads Sub AddFiles_3_0_2(sOrigin As String, sDestination As String) Implements IVelraNo_3_0_2.IFileOP.AddFiles
		AddFiles(sOrigin, sDestination)
	End Sub
	Public Sub AddSourceFile_3_0_2(ByRef sFilename As String) Implements IVelraNo_3_0_2.IFileOP.AddSourceFile
		AddSourceFile(sFilename)
	End Sub

	Property AllowUndo_3_0_2() As Boolean Implements IVelraNo_3_0_2.IFileOP.AllowUndo
		Get
			Return AllowUndo
		End Get
		Set(ByVal value As Boolean)
			AllowUndo = value
		End Set
	End Property

	Public Sub ClearDestFiles_3_0_2() Implements IVelraNo_3_0_2.IFileOP.ClearDestFiles
		ClearDestFiles()
	End Sub

	Public Overloads Sub ClearFiles_3_0_2() Implements IVelraNo_3_0_2.IFileOP.ClearFiles
		ClearFiles()
	End Sub

	Public Sub ClearSourceFiles_3_0_2() Implements IVelraNo_3_0_2.IFileOP.ClearSourceFiles
		ClearSourceFiles()
	End Sub

	Property ConfirmMakeDir_3_0_2() As Boolean Implements IVelraNo_3_0_2.IFileOP.ConfirmMakeDir
		Get
			Return ConfirmMakeDir
		End Get
		Set(ByVal value As Boolean)
			ConfirmMakeDir = value
		End Set
	End Property

	Property ConfirmOperation_3_0_2() As Boolean Implements IVelraNo_3_0_2.IFileOP.ConfirmOperation
		Get
			Return ConfirmOperation
		End Get
		Set(ByVal value As Boolean)
			ConfirmOperation = value
		End Set
	End Property

	Public Function CopyFiles_3_0_2() As Boolean Implements IVelraNo_3_0_2.IFileOP.CopyFiles
		Return CopyFiles()
	End Function

	Property CustomText_3_0_2() As String Implements IVelraNo_3_0_2.IFileOP.CustomText
		Get
			Return CustomText
		End Get
		Set(ByVal value As String)
			CustomText = value
		End Set
	End Property

	Public Overloads Function DeleteFiles_3_0_2() As Boolean Implements IVelraNo_3_0_2.IFileOP.DeleteFiles
		Return DeleteFiles()
	End Function

	Property IncludeDirectories_3_0_2() As Boolean Implements IVelraNo_3_0_2.IFileOP.IncludeDirectories
		Get
			Return IncludeDirectories
		End Get
		Set(ByVal value As Boolean)
			IncludeDirectories = value
		End Set
	End Property

	Public Function MoveFiles_3_0_2() As Boolean Implements IVelraNo_3_0_2.IFileOP.MoveFiles
		Return MoveFiles()
	End Function

	Property ParentWnd_3_0_2() As Integer Implements IVelraNo_3_0_2.IFileOP.ParentWnd
		Get
			Return ParentWnd
		End Get
		Set(ByVal value As Integer)
			' As in every group, ParentWnd is an Integer slot on the interface, so handles travel
			' as 32-bit values on the way in and out.
			ParentWnd = value
		End Set
	End Property

	Public Function RenameFiles_3_0_2() As Boolean Implements IVelraNo_3_0_2.IFileOP.RenameFiles
		Return RenameFiles()
	End Function

	Property RenameOnCollision_3_0_2() As Boolean Implements IVelraNo_3_0_2.IFileOP.RenameOnCollision
		Get
			Return RenameOnCollision
		End Get
		Set(ByVal value As Boolean)
			RenameOnCollision = value
		End Set
	End Property

	Property SilentMode_3_0_2() As Boolean Implements IVelraNo_3_0_2.IFileOP.SilentMode
		Get
			Return SilentMode
		End Get
		Set(ByVal value As Boolean)
			' SilentMode set here is stored on the same wrapped object that the Copy, Move, Delete
			' and Rename calls of every group run on.
			SilentMode = value
		End Set
	End Property

End Class
