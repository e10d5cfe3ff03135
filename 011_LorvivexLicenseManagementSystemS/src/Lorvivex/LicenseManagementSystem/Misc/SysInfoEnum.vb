' Lists the kinds of machine and system details that the license service exchanges, as a data
' contract. The contract name and namespace in the attribute must match what the service declares,
' or the values will not bind on the other side. The numbers are fixed by hand and run from 1 to
' 18.
Option Strict On
Option Explicit On

Imports System
Imports System.Runtime.Serialization

Namespace Lorvivex.LicenseManagementSystem.Misc
    
    ''' <summary>
    ''' Because GeneratedCodeAttribute marks the type as produced by the data contract tooling,
    ''' regenerating it replaces manual edits here, so changes belong on the service contract first.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="SysInfoEnum", [Namespace]:="http://schemas.datacontract.org/2004/07/Lorvivex.LicenseManagementSystem.Misc")>  _
    <System.FlagsAttribute()>  _
    Public Enum SysInfoEnum As Integer
        
        ''' <summary>
        ''' DataContractSerializer writes an enum member by its name rather than its number, and it
        ''' refuses to serialize any member that lacks EnumMemberAttribute. Each new member needs
        ''' the attribute, and renaming a member changes what the service receives.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        HDSerialNumber = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        MBSerialNumber = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        BIOSSerialNumber = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        PhysicalMACs = 4
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        InstallationDate = 5
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        IdUniqueComputer = 6
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        NetBIOSName = 7
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        BIOSManufacturer = 8
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        NetInformation = 9
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        WorkgroupAndDomain = 10
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        SystemOperationInfo = 11
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        BrowserInfo = 12
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        RAMInfo = 13
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        HDInfo = 14
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        BIOSDate = 15
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        OfficeInfo = 16
        
        ''' <summary>
        ''' These last two members are still serialized by name like the rest. Their numeric values
        ''' 17 and 18 only matter inside this process.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        DeleteUserFile = 17
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        DeleteDistributorFile = 18
    End Enum
End Namespace
