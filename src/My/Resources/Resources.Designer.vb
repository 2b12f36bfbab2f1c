Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ValraVia.Resources", GetType(Resources).Assembly)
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

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property _02_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("02_24x24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _03_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("03_24x24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _06_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("06_24x24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _08_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("08_24x24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _09_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("09_24x24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _14_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("14_24x24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _20_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("20_24x24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _21_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("21_24x24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _36_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("36_24x24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _56_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("56_24x24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _57_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("57_24x24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _58_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("58_24x24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property _error() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("error", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property About() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("About", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property AddTableHS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AddTableHS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property ajax_loader() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ajax-loader", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property AlertToolbar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AlertToolbar", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property area_sel_Black() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("area_sel_Black", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property BackMenu() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BackMenu", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property BackToolbar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BackToolbar", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property BackToolbar1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BackToolbar1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca hacia arriba una cadena traducida.
        '''</summary>
        Friend ReadOnly Property Balanc() As String
            Get
                Return ResourceManager.GetString("Balanc", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property Clock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Clock", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("delete", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property DeleteHS1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DeleteHS1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property FloppyDisk() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FloppyDisk", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property foldergreen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("foldergreen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property font() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("font", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property FormTitleBack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FormTitleBack", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property Generic_Document() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Generic_Document", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property Help() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Help", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property LittleTitleBack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LittleTitleBack", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property mesos() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mesos", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property NewDocumentHS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewDocumentHS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property NewDocumentHS1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewDocumentHS1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property novaempresa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("novaempresa", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property openHS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("openHS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca hacia arriba una cadena traducida.
        '''</summary>
        Friend ReadOnly Property PiG() As String
            Get
                Return ResourceManager.GetString("PiG", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Busca hacia arriba una cadena traducida.
        '''</summary>
        Friend ReadOnly Property PlaTresoreria() As String
            Get
                Return ResourceManager.GetString("PlaTresoreria", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property preferences() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("preferences", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property printer() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("printer", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property printer_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("printer_24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property PrintHS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PrintHS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca hacia arriba una cadena traducida.
        '''</summary>
        Friend ReadOnly Property Ratis() As String
            Get
                Return ResourceManager.GetString("Ratis", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property Brisavan__Logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brisavan__Logo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property Brisavan1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brisavan1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property saveall() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("saveall", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property saveHS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("saveHS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property Splash1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Splash1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property StatusbarBack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("StatusbarBack", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Objeto System.Drawing.Bitmap similar a (Icono).
        '''</summary>
        Friend ReadOnly Property waiting() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("waiting", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
