Imports System.ComponentModel

''' <summary>
''' Base of Report and Shape for the PropertyGrid: describes the object by its own properties,
''' each shown under its name split into words (BorderColor as "Border Color").
''' </summary>
Public Class GlobalizedObject
    Implements ICustomTypeDescriptor

    ''' <summary>
    ''' Every lookup passes noCustomTypeDesc True, so TypeDescriptor returns the default
    ''' reflection-based description instead of calling back into this object, which would recurse.
    ''' </summary>
    Public Function GetAttributes() As AttributeCollection Implements ICustomTypeDescriptor.GetAttributes
        Return TypeDescriptor.GetAttributes(Me, True)
    End Function
    Public Function GetClassName() As String Implements ICustomTypeDescriptor.GetClassName
        Return TypeDescriptor.GetClassName(Me, True)
    End Function
    Public Function GetComponentName() As String Implements ICustomTypeDescriptor.GetComponentName
        Return TypeDescriptor.GetComponentName(Me, True)
    End Function
    Public Function GetConverter() As TypeConverter Implements ICustomTypeDescriptor.GetConverter
        Return TypeDescriptor.GetConverter(Me, True)
    End Function
    Public Function GetDefaultEvent() As EventDescriptor Implements ICustomTypeDescriptor.GetDefaultEvent
        Return TypeDescriptor.GetDefaultEvent(Me, True)
    End Function
    Public Function GetDefaultProperty() As PropertyDescriptor Implements ICustomTypeDescriptor.GetDefaultProperty
        Return TypeDescriptor.GetDefaultProperty(Me, True)
    End Function
    Public Function GetEditor(editorBaseType As Type) As Object Implements ICustomTypeDescriptor.GetEditor
        Return TypeDescriptor.GetEditor(Me, editorBaseType, True)
    End Function
    Public Function GetEvents() As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
        Return TypeDescriptor.GetEvents(Me, True)
    End Function
    Public Function GetEvents(attributes() As Attribute) As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
        Return TypeDescriptor.GetEvents(Me, attributes, True)
    End Function
    Public Function GetProperties() As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
        ' Both overloads go through the wrapping below.
        Return GetProperties(Nothing)
    End Function
    Public Function GetProperties(attributes() As Attribute) As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
        Dim list As New PropertyDescriptorCollection(Nothing)
        ' Each property found by reflection, filtered by the given attributes, is wrapped so that
        ' only its display name changes.
        For Each pd As PropertyDescriptor In TypeDescriptor.GetProperties(Me, attributes, True)
            list.Add(New GlobalizedPropertyDescriptor(pd))
        Next
        Return list
    End Function
    Public Function GetPropertyOwner(pd As PropertyDescriptor) As Object Implements ICustomTypeDescriptor.GetPropertyOwner
        ' Descriptors are applied to this object itself.
        Return Me
    End Function
End Class

''' <summary>A property of a GlobalizedObject, shown under its name split into words.</summary>
Public Class GlobalizedPropertyDescriptor
    Inherits PropertyDescriptor
    ''' <summary>
    ''' Every member except DisplayName is passed straight to this wrapped descriptor.
    ''' </summary>
    Private basePD As PropertyDescriptor

    Public Sub New(pd As PropertyDescriptor)
        ' The base constructor copies the wrapped property's name and attributes.
        MyBase.New(pd)
        basePD = pd
    End Sub
    Public Overrides ReadOnly Property DisplayName As String
        Get
            ' Inserts a space wherever a lowercase letter is followed by an uppercase one.
            ' "BorderColor" becomes "Border Color", while "ABC_color" has no such pair and stays
            ' as it is.
            Return Text.RegularExpressions.Regex.Replace(basePD.DisplayName, "([a-z])([A-Z])", "$1 $2")
        End Get
    End Property
    Public Overrides ReadOnly Property ComponentType As Type
        Get
            Return basePD.ComponentType
        End Get
    End Property
    Public Overrides ReadOnly Property IsReadOnly As Boolean
        Get
            Return basePD.IsReadOnly
        End Get
    End Property
    Public Overrides ReadOnly Property PropertyType As Type
        Get
            Return basePD.PropertyType
        End Get
    End Property
    Public Overrides Function CanResetValue(component As Object) As Boolean
        Return basePD.CanResetValue(component)
    End Function
    Public Overrides Function GetValue(component As Object) As Object
        Return basePD.GetValue(component)
    End Function
    Public Overrides Sub ResetValue(component As Object)
        basePD.ResetValue(component)
    End Sub
    Public Overrides Sub SetValue(component As Object, value As Object)
        basePD.SetValue(component, value)
    End Sub
    Public Overrides Function ShouldSerializeValue(component As Object) As Boolean
        Return basePD.ShouldSerializeValue(component)
    End Function
End Class
