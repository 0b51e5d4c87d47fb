#Region "Imports"
Imports System.Xml.Serialization
Imports SelneroSerialization
Imports SelneroSerialization.SelneroSerializer
Imports System.Runtime.InteropServices
#End Region

''' <summary>
''' An interface type with no state beyond its fixed type name. Instances differ only by class.
''' </summary>
<ComClass(FastEthernet.ClassId, FastEthernet.InterfaceId, FastEthernet.EventsId), Serializable()> Public Class FastEthernet
    Implements IInterfaceType
    ' The classid, and eventid are the unique identifiers for this class in the registry
    ' The interfaceid is needed
    ' These must be repeated for each class and are needed because these are COM-visible
#Region "Constants"
    ''' <summary>
    ''' COM clients bind to these GUIDs, so they must stay unchanged and unique to this class.
    ''' </summary>
    Public Const ClassId As String = "b9ed2455-e7ab-4398-8f11-4a6ce53dc2f2"
    Public Const InterfaceId As String = "2d83ff07-64fd-48a0-8c36-baac922799d0"
    Public Const EventsId As String = "1646a5e6-085c-484f-bfe8-36ff8cd53f78"
#End Region
#Region "Properties"
    ''' <summary>Type property</summary>
    ''' <value>String</value>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property TypeName() As String Implements IInterfaceType.TypeName
        Get
            Return "FastEthernet"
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
        If Not TypeOf obj Is FastEthernet Then Return False
        Return Me.TypeName.Equals(obj.TypeName)
    End Function
#End Region
End Class
