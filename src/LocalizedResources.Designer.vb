Option Strict On
Option Explicit On


Namespace My.Resources

'''<summary>
'''  Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
Friend Module LocalizedResources
    
    Private resourceMan As Global.System.Resources.ResourceManager
    
    Private resourceCulture As Global.System.Globalization.CultureInfo
    
    '''<summary>
    '''  Devuelve la instancia de ResourceManager almacenada en caché utilizada por esta clase.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend ReadOnly Property Resources() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Recargas_de_escritorio.Resources", GetType(LocalizedResources).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property
    
    '''<summary>
    '''  Reemplaza la propiedad CurrentUICulture del subproceso actual para todas las
    '''  búsquedas de recursos mediante esta clase de recurso fuertemente tipado.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set
            resourceCulture = value
        End Set
    End Property

    Friend ReadOnly Property AcercaDeVersion() As String
        Get
            Return Resources.GetString("AcercaDeVersion", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property AcercaDeVersion2() As String
        Get
            Return Resources.GetString("AcercaDeVersion2", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property ActionParam() As String
        Get
            Return Resources.GetString("ActionParam", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property AddMoney() As String
        Get
            Return Resources.GetString("AddMoney", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property VersionParam() As String
        Get
            Return Resources.GetString("VersionParam", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property AskPrint() As String
        Get
            Return Resources.GetString("AskPrint", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property AskRevNum() As String
        Get
            Return Resources.GetString("AskRevNum", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property BalanceKey() As String
        Get
            Return Resources.GetString("BalanceKey", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property Cancel() As String
        Get
            Return Resources.GetString("Cancel", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property Cancelling() As String
        Get
            Return Resources.GetString("Cancelling", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property CarrierLabel() As String
        Get
            Return Resources.GetString("CarrierLabel", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property CheckDefault() As String
        Get
            Return Resources.GetString("CheckDefault", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property ClosingApp() As String
        Get
            Return Resources.GetString("ClosingApp", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property UserParam() As String
        Get
            Return Resources.GetString("UserParam", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property ReportCommand() As String
        Get
            Return Resources.GetString("ReportCommand", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property Solicitar() As String
        Get
            Return Resources.GetString("Solicitar", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property DateLabel() As String
        Get
            Return Resources.GetString("DateLabel", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property DeviceInfo() As String
        Get
            Return Resources.GetString("DeviceInfo", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property Enter() As String
        Get
            Return Resources.GetString("Enter", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property ModeParam() As String
        Get
            Return Resources.GetString("ModeParam", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property ErrorPrefix() As String
        Get
            Return Resources.GetString("ErrorPrefix", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property ErrorStatus() As String
        Get
            Return Resources.GetString("ErrorStatus", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property FolioKey() As String
        Get
            Return Resources.GetString("FolioKey", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property FolioLabel() As String
        Get
            Return Resources.GetString("FolioLabel", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property LackingNumber() As String
        Get
            Return Resources.GetString("LackingNumber", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property LackingOperator() As String
        Get
            Return Resources.GetString("LackingOperator", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property LackingPassword() As String
        Get
            Return Resources.GetString("LackingPassword", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property Lada() As String
        Get
            Return Resources.GetString("Lada", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property LakingBalance() As String
        Get
            Return Resources.GetString("LakingBalance", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property LakingPassOrUser() As String
        Get
            Return Resources.GetString("LakingPassOrUser", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property LastCharged() As String
        Get
            Return Resources.GetString("LastCharged", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property LastNumberKey() As String
        Get
            Return Resources.GetString("LastNumberKey", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property MessageKey() As String
        Get
            Return Resources.GetString("MessageKey", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property NewLine() As String
        Get
            Return Resources.GetString("NewLine", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property NoNumberCarrier() As String
        Get
            Return Resources.GetString("NoNumberCarrier", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property NoRec() As String
        Get
            Return Resources.GetString("NoRec", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property PasswordParam() As String
        Get
            Return Resources.GetString("PasswordParam", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property OKStat() As String
        Get
            Return Resources.GetString("OKStat", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property NoRecParam() As String
        Get
            Return Resources.GetString("NoRecParam", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property IdParam() As String
        Get
            Return Resources.GetString("IdParam", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property OriginParam() As String
        Get
            Return Resources.GetString("OriginParam", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property DeviceParam() As String
        Get
            Return Resources.GetString("DeviceParam", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property EndParam() As String
        Get
            Return Resources.GetString("EndParam", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property Pass() As String
        Get
            Return Resources.GetString("Pass", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property PayUrlKey() As String
        Get
            Return Resources.GetString("PayUrlKey", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property PayloadKey() As String
        Get
            Return Resources.GetString("PayloadKey", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property ProductCodes() As String
        Get
            Return Resources.GetString("ProductCodes", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property Qty() As String
        Get
            Return Resources.GetString("Qty", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property QtyLabel() As String
        Get
            Return Resources.GetString("QtyLabel", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property RechargeDone() As String
        Get
            Return Resources.GetString("RechargeDone", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property ResultKey() As String
        Get
            Return Resources.GetString("ResultKey", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property RetryNumberPlease() As String
        Get
            Return Resources.GetString("RetryNumberPlease", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property RevNumActiveOK() As String
        Get
            Return Resources.GetString("RevNumActiveOK", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property RevNumDesacOK() As String
        Get
            Return Resources.GetString("RevNumDesacOK", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property ServerUrl() As String
        Get
            Return Resources.GetString("ServerUrl", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property StatusKey() As String
        Get
            Return Resources.GetString("StatusKey", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property TimeExc() As String
        Get
            Return Resources.GetString("TimeExc", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property UnassignedOperator() As String
        Get
            Return Resources.GetString("UnassignedOperator", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property Confirming() As String
        Get
            Return Resources.GetString("Confirming", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property User() As String
        Get
            Return Resources.GetString("User", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property VerifyFields() As String
        Get
            Return Resources.GetString("VerifyFields", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property Verifying() As String
        Get
            Return Resources.GetString("Verifying", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property VersionName() As String
        Get
            Return Resources.GetString("VersionName", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property imprimir() As String
        Get
            Return Resources.GetString("imprimir", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property appSettings() As String
        Get
            Return Resources.GetString("appSettings", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property LoginCommand() As String
        Get
            Return Resources.GetString("LoginCommand", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property common() As String
        Get
            Return Resources.GetString("common", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property confirmQty() As String
        Get
            Return Resources.GetString("confirmQty", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property confirmString() As String
        Get
            Return Resources.GetString("confirmString", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property confirmString2() As String
        Get
            Return Resources.GetString("confirmString2", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property dateFormat() As String
        Get
            Return Resources.GetString("dateFormat", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property none() As String
        Get
            Return Resources.GetString("none", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property pagarAlgo0() As String
        Get
            Return Resources.GetString("pagarAlgo0", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property pagarAlgo1() As String
        Get
            Return Resources.GetString("pagarAlgo1", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property pagarAlgo2() As String
        Get
            Return Resources.GetString("pagarAlgo2", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property pagarAlgo3() As String
        Get
            Return Resources.GetString("pagarAlgo3", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property pedirNumero() As String
        Get
            Return Resources.GetString("pedirNumero", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property reportar() As String
        Get
            Return Resources.GetString("reportar", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property saldotodo() As String
        Get
            Return Resources.GetString("saldotodo", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property space() As String
        Get
            Return Resources.GetString("space", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property ssAppSettings() As String
        Get
            Return Resources.GetString("ssAppSettings", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property ssCheckbox() As String
        Get
            Return Resources.GetString("ssCheckbox", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property telcel() As String
        Get
            Return Resources.GetString("telcel", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property yes() As String
        Get
            Return Resources.GetString("yes", resourceCulture)
        End Get
    End Property
End Module
End Namespace
