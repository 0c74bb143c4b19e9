' Supplies the property-grid settings for a test-management tool, with four string properties
' grouped under one category. Each property names a StringConverter subclass through its
' TypeConverter attribute, and that subclass decides how the grid edits the value. TestTypeList
' and TestTypeStatus return fixed, exclusive lists, so the grid shows a drop-down of those
' strings. cTestPath and cTestSource add nothing to StringConverter, so the properties that use
' them are edited as free text. cALMTestStatus builds its list on demand but is not attached to
' any property here.
Imports System.Drawing.Design

Public Class TestTypeList
    Inherits System.ComponentModel.StringConverter

    ''' <summary>
    ''' The array order is the order of the drop-down entries, and GetStandardValues wraps this same
    ''' array on every call.
    ''' </summary>
    Dim _States() As String = {"Functional", "Regression", "Deployment", "Load", "Environment"}

    Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Return New StandardValuesCollection(_States)
    End Function

    Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returning True makes the list exclusive, so the grid offers only these strings and does not
    ''' allow typed values.
    ''' </summary>
    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

End Class
Public Class TestTypeStatus
    Inherits System.ComponentModel.StringConverter

    ''' <summary>
    ''' TestStatus offers these statuses through TestTypeStatus, not the list built by
    ''' cALMTestStatus.
    ''' </summary>
    Dim _States() As String = {"Design", "Ready for Review", "Approved", "Archived", "Repair"}

    Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Return New StandardValuesCollection(_States)
    End Function

    Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

End Class
Public Class cALMTestStatus
    Inherits System.ComponentModel.StringConverter

    Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Return New System.ComponentModel.TypeConverter.StandardValuesCollection(myTestStatusList)
    End Function

    ''' <summary>
    ''' This overrides GetPropertiesSupported rather than GetStandardValuesSupported, so the
    ''' standard-values flag keeps StringConverter's default.
    ''' </summary>
    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Builds a new VB Collection on each call and returns it without a declared type, and
    ''' GetStandardValues wraps it as an ICollection.
    ''' </summary>
    Private Function myTestStatusList()

        Dim col = New Collection()
        With col
            .Add("Ready For Review")
            .Add("Approved")
            .Add("Under Design")

        End With

        Return col

    End Function

End Class
''' <summary>
''' With no overrides, StringConverter's defaults apply: no value list, and the text is stored as
''' typed.
''' </summary>
Public Class cTestPath 
    Inherits System.ComponentModel.StringConverter

End Class
Public Class cTestSource
    Inherits System.ComponentModel.StringConverter

End Class
Public Class ALMProperties

	''' <summary>
	''' The backing fields stay Nothing until the grid or the caller sets them.
	''' </summary>
	Private sALMPath, sALMTestType, sALMTestStatus, sTestSource As String

	<System.ComponentModel.Category("Test Management Tool"),
	 System.ComponentModel.Description("Choose Test Type"), System.ComponentModel.TypeConverter(GetType(cTestPath))>
	Public Property Path() As String
		Get
			Return sALMPath
		End Get
		Set(ByVal value As String)
			sALMPath = value
		End Set
	End Property

	<System.ComponentModel.Category("Test Management Tool"),
	 System.ComponentModel.Description("Choose Test Type"), System.ComponentModel.TypeConverter(GetType(TestTypeList))>
	Public Property TestType() As String
		Get
			Return sALMTestType
		End Get
		Set(ByVal value As String)
			sALMTestType = value
		End Set
	End Property
    <System.ComponentModel.Category("Test Management Tool"),
     System.ComponentModel.Description("Choose Test Status"), System.ComponentModel.TypeConverter(GetType(TestTypeStatus))>
    Public Property TestStatus() As String
        Get
            Return sALMTestStatus
        End Get
        Set(ByVal value As String)
            sALMTestStatus = value
        End Set
    End Property

        ''' <summary>
        ''' Because cTestSource has no list, TestSource accepts any text, like Path.
        ''' </summary>
        <System.ComponentModel.Category("Test Management Tool"),
         System.ComponentModel.Description("Choose Test Source"), System.ComponentModel.TypeConverter(GetType(cTestSource))>
        Public Property TestSource() As String
            Get
                Return sTestSource
            End Get
            Set(ByVal value As String)
                sTestSource = value
            End Set
        End Property
    End Class
