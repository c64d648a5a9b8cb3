Namespace My.Resources

  <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
   Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
   Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
  Friend Module Resources

    Private resourceMan As Global.System.Resources.ResourceManager

    Private resourceCulture As Global.System.Globalization.CultureInfo

    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
      Get
        If Object.ReferenceEquals(resourceMan, Nothing) Then
          Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
          resourceMan = temp
        End If
        Return resourceMan
      End Get
    End Property

    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Property Culture() As Global.System.Globalization.CultureInfo
      Get
        Return resourceCulture
      End Get
      Set(ByVal value As Global.System.Globalization.CultureInfo)
        resourceCulture = value
      End Set
    End Property

    Friend ReadOnly Property _stop() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("stop", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property add16() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("add16", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property badserver() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("badserver", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property check32() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("check32", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property check48() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("check48", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property clear() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("clear", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property del16() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("del16", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property delete() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("delete", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property export() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("export", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property export32() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("export32", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property find() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("find", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property help() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("help", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property import() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("import", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property import32() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("import32", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property license() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("license", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property logo120() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("logo120", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property ok16() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("ok16", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property options() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("options", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property pro_examples() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("pro-examples", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property pro_splash() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("pro-splash", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property wait16() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("wait16", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property
  End Module
End Namespace
