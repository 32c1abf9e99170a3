Imports System.ComponentModel

''' <summary>
''' globalizedProps is NonSerialized, so a deserialized copy starts with no cache and rebuilds
''' it on the first GetProperties call.
''' </summary>
<Serializable()> _
Public Class clsGlobalizedObject
    Implements ICustomTypeDescriptor

    '*************************************************************************
    'Procedure Name : GetAttributes
    'Arguments      : NONE
    'Return         : AttributeCollection
    'Description    : Returns the collection of custom attributes for the default property
    '*************************************************************************
    Public Function GetAttributes() As AttributeCollection Implements ICustomTypeDescriptor.GetAttributes
        ' Passing True makes TypeDescriptor skip this object's own ICustomTypeDescriptor
        ' methods; otherwise the lookup would call back into this class and recurse.
        Return TypeDescriptor.GetAttributes(Me, True)
    End Function

    '*************************************************************************
    'Procedure Name : GetClassName()
    'Arguments      : NONE
    'Return         : String
    'Description    : Returns the class name of this instance of a component
    '*************************************************************************
    Public Function GetClassName() As String Implements ICustomTypeDescriptor.GetClassName
        Return TypeDescriptor.GetClassName(Me, True)
    End Function

    '*************************************************************************
    'Procedure Name : GetComponentName()
    'Arguments      : NONE
    'Return         : String
    'Description    : Returns the name of this instance of a component
    '*************************************************************************
    Public Function GetComponentName() As String Implements ICustomTypeDescriptor.GetComponentName
        Return TypeDescriptor.GetComponentName(Me, True)
    End Function

    '*************************************************************************
    'Procedure Name : GetConverter()
    'Arguments      : NONE
    'Return         : TypeConverter
    'Description    : Returns a type converter for this instance of a component
    '*************************************************************************
    Public Function GetConverter() As TypeConverter Implements ICustomTypeDescriptor.GetConverter
        Return TypeDescriptor.GetConverter(Me, True)
    End Function

    '*************************************************************************
    'Procedure Name : GetDefaultEvent()
    'Arguments      : NONE
    'Return         : EventDescriptor
    'Description    : Returns the event descriptor for the default event of this instance of a component
    '*************************************************************************
    Public Function GetDefaultEvent() As EventDescriptor Implements ICustomTypeDescriptor.GetDefaultEvent
        Return TypeDescriptor.GetDefaultEvent(Me, True)
    End Function

    '*************************************************************************
    'Procedure Name : GetDefaultProperty()
    'Arguments      : NONE
    'Return         : PropertyDescriptor
    'Description    : Returns the property descriptor for the default property of the current instance of a component
    '*************************************************************************
    Public Function GetDefaultProperty() As PropertyDescriptor Implements ICustomTypeDescriptor.GetDefaultProperty
        ' The default property is the first wrapped descriptor in the cached collection, in
        ' the order TypeDescriptor returned them. This assumes the type exposes at least one
        ' property.
        Return GetProperties(CType(Nothing, Attribute()))(0)
    End Function

    '*************************************************************************
    'Procedure Name : GetEditor()
    'Arguments      : editorBaseType as Type
    'Return         : Object
    'Description    : Returns an editor for this instance of a copmonent using the specified editor base type as the type of the editor
    '*************************************************************************
    Public Function GetEditor(ByVal editorBaseType As Type) As Object Implements ICustomTypeDescriptor.GetEditor
        Return TypeDescriptor.GetEditor(Me, editorBaseType, True)
    End Function

    '*************************************************************************
    'Procedure Name : GetEvents()
    'Arguments      : NONE
    'Return         : EventDescriptorCollection
    'Description    : Returns the collection of event descriptors for this instance of a component
    '*************************************************************************
    Public Function GetEvents() As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
        Return TypeDescriptor.GetEvents(Me, True)
    End Function   'GetEvents

    '*************************************************************************
    'Procedure Name : GetEvents()
    'Arguments      : attributes() As Attribute
    'Return         : EventDescriptorCollection
    'Description    : Returns the collection of event descriptors for this instance of a component by using the specified attribute array as a filter
    '*************************************************************************
    Public Function GetEvents(ByVal attributes() As System.Attribute) As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
        Return TypeDescriptor.GetEvents(Me, attributes, True)
    End Function   'GetEvents

    '*************************************************************************
    'Procedure Name : GetProperties()
    'Arguments      : NONE
    'Return         : PropertyDescriptorCollection
    '*************************************************************************
    Public Function GetProperties() As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
        ' Every property is wrapped in a GlobalizedPropertyDescriptor so the grid shows
        ' relabelled names instead of the raw member names.
        Dim props As PropertyDescriptorCollection
        Dim prop As PropertyDescriptor
        Dim Props1 As PropertyDescriptorCollection
        Dim e As Exception
        Try
            ' The wrapped set is built once per instance and reused. Properties added to the
            ' type later are not picked up by an existing instance.
            If (globalizedProps Is Nothing) Then
                ' True bypasses this class's own GetProperties, so this call gets the plain
                ' reflected properties without recursing.
                props = TypeDescriptor.GetProperties(Me, True)
                globalizedProps = New PropertyDescriptorCollection(CType(Nothing, PropertyDescriptor()))
                For Each prop In props
                    globalizedProps.Add(New GlobalizedPropertyDescriptor(prop))
                Next
            End If
            Props1 = globalizedProps
        Catch e
            ' On failure the error is shown to the user and Nothing is returned, so the grid
            ' gets no property collection from this call.
            MessageBox.Show(e.Message, "PL-Soft", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Props1 = Nothing
        End Try
        Return Props1
    End Function   'GetProperties

    '*************************************************************************
    'Procedure Name : GetProperties()
    'Arguments      : attributes() As Attribute
    'Return         : PropertyDescriptorCollection
    '*************************************************************************
    Public Function GetProperties(ByVal attributes() As Attribute) As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
        ' The attributes filter is not applied. Both overloads share one cache and return the
        ' same unfiltered collection.
        Dim props As PropertyDescriptorCollection
        Dim prop As PropertyDescriptor
        Dim Props1 As PropertyDescriptorCollection
        Dim e As Exception

        Try
            ' Only do this if globalizedProps hasn't
            ' been initialized yet.
            If (globalizedProps Is Nothing) Then
                props = TypeDescriptor.GetProperties(Me, True)
                globalizedProps = New PropertyDescriptorCollection(CType(Nothing, PropertyDescriptor()))
                For Each prop In props
                    globalizedProps.Add(New GlobalizedPropertyDescriptor(prop))
                Next
            End If
            Props1 = globalizedProps
        Catch e
            MessageBox.Show(e.Message, "PL-Soft", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Props1 = Nothing
        End Try
        Return Props1
    End Function   'GetProperties

    '*************************************************************************
    'Procedure Name : GetPropertyOwner()
    'Arguments      : pd As PropertyDescriptor
    'Return         : Object
    'Description    : Returns an object that contains the property described by the specified property descriptor. 
    '*************************************************************************
    Public Function GetPropertyOwner(ByVal pd As PropertyDescriptor) As Object Implements ICustomTypeDescriptor.GetPropertyOwner
        ' All wrapped descriptors describe properties of this instance, so this object owns
        ' every one of them.
        Return Me
    End Function

    ' Holds the localized attribute settings.
    <NonSerialized()> _
    Private globalizedProps As PropertyDescriptorCollection

End Class    'clsGlobalizedObject
