Option Strict On
Option Explicit On

Imports System


'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
Friend Class TRCStrings
    
    Private Shared resourceMan As Global.System.Resources.ResourceManager
    
    Private Shared resourceCulture As Global.System.Globalization.CultureInfo
    
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
    Friend Sub New()
        MyBase.New
    End Sub
    
    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("TRCPlus.TRCStrings", GetType(TRCStrings).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property
    
    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set
            resourceCulture = value
        End Set
    End Property
    
    Friend Shared ReadOnly Property _STR_CANNOT_DELETE_SI9000_MATERIAL() As String
        Get
            Return ResourceManager.GetString("_STR_CANNOT_DELETE_SI9000_MATERIAL", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_CANNOT_USE_RESERVED_SI9000_MATERIAL_NAME() As String
        Get
            Return ResourceManager.GetString("_STR_CANNOT_USE_RESERVED_SI9000_MATERIAL_NAME", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_CONDUCTIVITY() As String
        Get
            Return ResourceManager.GetString("_STR_CONDUCTIVITY", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_COPIED_TO_CLIPBOARD() As String
        Get
            Return ResourceManager.GetString("_STR_COPIED_TO_CLIPBOARD", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_COPY_RAW_VALUE() As String
        Get
            Return ResourceManager.GetString("_STR_COPY_RAW_VALUE", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_DELETE_MESSAGE() As String
        Get
            Return ResourceManager.GetString("_STR_DELETE_MESSAGE", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_ENTER_A_VALID_NUMBER() As String
        Get
            Return ResourceManager.GetString("_STR_ENTER_A_VALID_NUMBER", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_ENTER_MATERIAL_NAME() As String
        Get
            Return ResourceManager.GetString("_STR_ENTER_MATERIAL_NAME", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_ERROR_IMPORTING_CONFIG_FILE() As String
        Get
            Return ResourceManager.GetString("_STR_ERROR_IMPORTING_CONFIG_FILE", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_ERROR_READING_CONFIG_FILE() As String
        Get
            Return ResourceManager.GetString("_STR_ERROR_READING_CONFIG_FILE", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_IMPORT() As String
        Get
            Return ResourceManager.GetString("_STR_IMPORT", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_INVALID_DATA_MESSAGE1() As String
        Get
            Return ResourceManager.GetString("_STR_INVALID_DATA_MESSAGE1", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_INVALID_DATA_MESSAGE2() As String
        Get
            Return ResourceManager.GetString("_STR_INVALID_DATA_MESSAGE2", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_MATERIAL_ADDED() As String
        Get
            Return ResourceManager.GetString("_STR_MATERIAL_ADDED", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_MATERIAL_ALUMINIUM() As String
        Get
            Return ResourceManager.GetString("_STR_MATERIAL_ALUMINIUM", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_MATERIAL_BRONZE() As String
        Get
            Return ResourceManager.GetString("_STR_MATERIAL_BRONZE", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_MATERIAL_COPPER() As String
        Get
            Return ResourceManager.GetString("_STR_MATERIAL_COPPER", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_MATERIAL_ELECTRO_DEPOSITED_COPPER() As String
        Get
            Return ResourceManager.GetString("_STR_MATERIAL_ELECTRO_DEPOSITED_COPPER", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_MATERIAL_GOLD() As String
        Get
            Return ResourceManager.GetString("_STR_MATERIAL_GOLD", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_MATERIAL_LEAD() As String
        Get
            Return ResourceManager.GetString("_STR_MATERIAL_LEAD", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_MATERIAL_NAME() As String
        Get
            Return ResourceManager.GetString("_STR_MATERIAL_NAME", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_MATERIAL_NAME_ALREADY_EXISTS() As String
        Get
            Return ResourceManager.GetString("_STR_MATERIAL_NAME_ALREADY_EXISTS", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_MATERIAL_NICKEL() As String
        Get
            Return ResourceManager.GetString("_STR_MATERIAL_NICKEL", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_MATERIAL_SI_IMPORT() As String
        Get
            Return ResourceManager.GetString("_STR_MATERIAL_SI_IMPORT", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_MATERIAL_SILVER() As String
        Get
            Return ResourceManager.GetString("_STR_MATERIAL_SILVER", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_MATERIAL_TIN() As String
        Get
            Return ResourceManager.GetString("_STR_MATERIAL_TIN", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_MATERIAL_TITANIUM() As String
        Get
            Return ResourceManager.GetString("_STR_MATERIAL_TITANIUM", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_MATERIAL_UID() As String
        Get
            Return ResourceManager.GetString("_STR_MATERIAL_UID", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_MATERIAL_UNKNOWN() As String
        Get
            Return ResourceManager.GetString("_STR_MATERIAL_UNKNOWN", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_OPERATING_TEMP() As String
        Get
            Return ResourceManager.GetString("_STR_OPERATING_TEMP", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_P1() As String
        Get
            Return ResourceManager.GetString("_STR_P1", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_P2() As String
        Get
            Return ResourceManager.GetString("_STR_P2", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_PARAMETER_INVALID() As String
        Get
            Return ResourceManager.GetString("_STR_PARAMETER_INVALID", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_PREVIOUS_TRC_FILE_FOUND1() As String
        Get
            Return ResourceManager.GetString("_STR_PREVIOUS_TRC_FILE_FOUND1", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_PREVIOUS_TRC_FILE_FOUND2() As String
        Get
            Return ResourceManager.GetString("_STR_PREVIOUS_TRC_FILE_FOUND2", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_REFERENCE_TEMP() As String
        Get
            Return ResourceManager.GetString("_STR_REFERENCE_TEMP", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_RESISTIVITY() As String
        Get
            Return ResourceManager.GetString("_STR_RESISTIVITY", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_SINGLE_TRACE() As String
        Get
            Return ResourceManager.GetString("_STR_SINGLE_TRACE", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_T1() As String
        Get
            Return ResourceManager.GetString("_STR_T1", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_T2() As String
        Get
            Return ResourceManager.GetString("_STR_T2", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_TDR_VIEW_DESCRIPTION() As String
        Get
            Return ResourceManager.GetString("_STR_TDR_VIEW_DESCRIPTION", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_TDR_VIEW_DESCRIPTION2() As String
        Get
            Return ResourceManager.GetString("_STR_TDR_VIEW_DESCRIPTION2", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_TEMP_COEFFICIENT() As String
        Get
            Return ResourceManager.GetString("_STR_TEMP_COEFFICIENT", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_URL_COPIED() As String
        Get
            Return ResourceManager.GetString("_STR_URL_COPIED", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_XAXIS_LABEL() As String
        Get
            Return ResourceManager.GetString("_STR_XAXIS_LABEL", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_YAXIS_LABEL() As String
        Get
            Return ResourceManager.GetString("_STR_YAXIS_LABEL", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STR_YAXIS_LABEL_TDR_MODE() As String
        Get
            Return ResourceManager.GetString("_STR_YAXIS_LABEL_TDR_MODE", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STRSI800_NO_RESISTIVITY_MSG1() As String
        Get
            Return ResourceManager.GetString("_STRSI800_NO_RESISTIVITY_MSG1", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property _STRSI800_NO_RESISTIVITY_MSG2() As String
        Get
            Return ResourceManager.GetString("_STRSI800_NO_RESISTIVITY_MSG2", resourceCulture)
        End Get
    End Property
End Class
