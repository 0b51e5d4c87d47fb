#Region "Imports"
Imports System.Xml.Serialization
Imports SelneroSerialization
Imports SelneroSerialization.SelneroSerializer
Imports System.Runtime.InteropServices
#End Region

''' <summary>
''' An interface type with no state beyond its fixed type name. Instances differ only by class.
''' </summary>
<ComClass(Ethernet.ClassId, Ethernet.InterfaceId, Ethernet.EventsId), Serializable()> Public Class Ethernet
    Implements IInterfaceType
    ' The classid, and eventid are the unique identifiers for this class in the registry
    ' The interfaceid is needed
    ' These must be repeated for each class and are needed because these are COM-visible
#Region "Constants"
    ''' <summary>
    ''' COM clients bind to these GUIDs, so they must stay unchanged and unique to this class.
    ''' </summary>
    Public Const ClassId As String = "b67c188e-51a9-479b-9499-7549e626d741"
    Public Const InterfaceId As String = "23f06947-dd65-4daf-9032-838801bd52cf"
    Public Const EventsId As String = "860e128e-a375-4a3a-ab26-c3a9907cf4f6"
#End Region
#Region "Properties"
    ''' <summary>Type property</summary>
    ''' <value>String</value>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property TypeName() As String Implements IInterfaceType.TypeName
        Get
            Return "Ethernet"
        End Get
    End Property
#End Region
#Region "Methods"
    ''' <summary>Compares this object to another</summary>
    ''' <param name="obj">The object to compare </param>
    ''' <returns>True if they are equal, false otherwise</returns>
    ''' <remarks>Required for 2.3.14</remarks>
    Public Overloads Function ValueEquals(ByVal obj As IInterfaceType) As Boolean Implements IInterfaceType.ValueEquals
        If obj Is Nothing Then Return False
        'We'll compare the name property of both objects
        If Not TypeOf obj Is Ethernet Then Return False
        Return Me.TypeName.Equals(obj.TypeName)
    End Function
#End Region
End Class
