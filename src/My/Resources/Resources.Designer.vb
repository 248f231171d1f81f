Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Aplikasi_Kasir_Grosir_Konter_HP.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property connected() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("connected", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property db() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("db", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Friend ReadOnly Property dblisensi() As String
            Get
                Return ResourceManager.GetString("dblisensi", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property dbsetting() As String
            Get
                Return ResourceManager.GetString("dbsetting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property dbutama() As String
            Get
                Return ResourceManager.GetString("dbutama", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property disconnected() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("disconnected", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property icon() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("icon", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property mycnf() As String
            Get
                Return ResourceManager.GetString("mycnf", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property tbconf() As String
            Get
                Return ResourceManager.GetString("tbconf", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property tbcustomer() As String
            Get
                Return ResourceManager.GetString("tbcustomer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property tbhelp() As String
            Get
                Return ResourceManager.GetString("tbhelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property tbkategori() As String
            Get
                Return ResourceManager.GetString("tbkategori", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property tbkeluar() As String
            Get
                Return ResourceManager.GetString("tbkeluar", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property tblevel() As String
            Get
                Return ResourceManager.GetString("tblevel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property tbmasuk() As String
            Get
                Return ResourceManager.GetString("tbmasuk", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property tbmutasi() As String
            Get
                Return ResourceManager.GetString("tbmutasi", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property tbpembelian() As String
            Get
                Return ResourceManager.GetString("tbpembelian", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property tbpenjualan() As String
            Get
                Return ResourceManager.GetString("tbpenjualan", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property tbproduk() As String
            Get
                Return ResourceManager.GetString("tbproduk", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property tbpulsa() As String
            Get
                Return ResourceManager.GetString("tbpulsa", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property tbriwayatpulsa() As String
            Get
                Return ResourceManager.GetString("tbriwayatpulsa", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property tbsampahjual() As String
            Get
                Return ResourceManager.GetString("tbsampahjual", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property tbsnproduk() As String
            Get
                Return ResourceManager.GetString("tbsnproduk", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property tbsupplier() As String
            Get
                Return ResourceManager.GetString("tbsupplier", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property tbsupplier_insert() As String
            Get
                Return ResourceManager.GetString("tbsupplier_insert", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property tbvendor() As String
            Get
                Return ResourceManager.GetString("tbvendor", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
