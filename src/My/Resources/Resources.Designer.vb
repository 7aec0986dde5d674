Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyriLin.Resources", GetType(Resources).Assembly)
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
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Collapse_large() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Collapse_large", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Collapse_small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Collapse_small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Control_Form() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Control_Form", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Critical() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Critical", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Name.
        '''</summary>
        Friend ReadOnly Property CtrlItem_Columns_Name() As String
            Get
                Return ResourceManager.GetString("CtrlItem_Columns_Name", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Pictures.
        '''</summary>
        Friend ReadOnly Property CtrlItem_Columns_Picture() As String
            Get
                Return ResourceManager.GetString("CtrlItem_Columns_Picture", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Delete Item?.
        '''</summary>
        Friend ReadOnly Property CtrlItem_Item_Delete() As String
            Get
                Return ResourceManager.GetString("CtrlItem_Item_Delete", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to New item.
        '''</summary>
        Friend ReadOnly Property CtrlItem_NewItem() As String
            Get
                Return ResourceManager.GetString("CtrlItem_NewItem", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to No color in Item.
        '''</summary>
        Friend ReadOnly Property CtrlItem_NoColor() As String
            Get
                Return ResourceManager.GetString("CtrlItem_NoColor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Item has no color! Add new property?.
        '''</summary>
        Friend ReadOnly Property CtrlItem_NoColor_AddProperty() As String
            Get
                Return ResourceManager.GetString("CtrlItem_NoColor_AddProperty", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Delete picture?.
        '''</summary>
        Friend ReadOnly Property CtrlItem_Picture_Delete() As String
            Get
                Return ResourceManager.GetString("CtrlItem_Picture_Delete", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Pictures (*.bmp,*.jpg,*.jpeg,*.gif,*.png,*.tiff,*.tif,*.ico,*.emf,*.wmf)|*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tiff;*.tif;*.ico;*.emf;*.wmf|All files|*.*.
        '''</summary>
        Friend ReadOnly Property CtrlItem_Pictures_Filtr() As String
            Get
                Return ResourceManager.GetString("CtrlItem_Pictures_Filtr", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Pictures for Item.
        '''</summary>
        Friend ReadOnly Property CtrlItem_Pictures_Title() As String
            Get
                Return ResourceManager.GetString("CtrlItem_Pictures_Title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Delete Group?.
        '''</summary>
        Friend ReadOnly Property CtrlItemProperties_DeleteGroup() As String
            Get
                Return ResourceManager.GetString("CtrlItemProperties_DeleteGroup", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Delete Property?.
        '''</summary>
        Friend ReadOnly Property CtrlItemProperties_DeleteProperty() As String
            Get
                Return ResourceManager.GetString("CtrlItemProperties_DeleteProperty", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to New Group.
        '''</summary>
        Friend ReadOnly Property CtrlItemProperties_NewGroup() As String
            Get
                Return ResourceManager.GetString("CtrlItemProperties_NewGroup", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to New Property.
        '''</summary>
        Friend ReadOnly Property CtrlItemProperties_NewProperty() As String
            Get
                Return ResourceManager.GetString("CtrlItemProperties_NewProperty", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Delete Value?.
        '''</summary>
        Friend ReadOnly Property CtrlItemValues_Delete() As String
            Get
                Return ResourceManager.GetString("CtrlItemValues_Delete", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to New Subvalue.
        '''</summary>
        Friend ReadOnly Property CtrlItemValues_NewSubValue() As String
            Get
                Return ResourceManager.GetString("CtrlItemValues_NewSubValue", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to New Value.
        '''</summary>
        Friend ReadOnly Property CtrlItemValues_NewValue() As String
            Get
                Return ResourceManager.GetString("CtrlItemValues_NewValue", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to New Filter.
        '''</summary>
        Friend ReadOnly Property CtrlSelectOneProp_NewFilter() As String
            Get
                Return ResourceManager.GetString("CtrlSelectOneProp_NewFilter", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property delete2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("delete2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DeleteImg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DeleteImg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Drawings_Line() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Drawings_Line", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Drawings_Picture() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Drawings_Picture", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Drawings_Rect() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Drawings_Rect", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Drawings_Text() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Drawings_Text", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EditInformation() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EditInformation", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Expand_large() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Expand_large", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Expand_small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Expand_small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Demo.
        '''</summary>
        Friend ReadOnly Property Form_About_Demo() As String
            Get
                Return ResourceManager.GetString("Form_About_Demo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Last error.
        '''</summary>
        Friend ReadOnly Property Form_About_LastError() As String
            Get
                Return ResourceManager.GetString("Form_About_LastError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lic.No..
        '''</summary>
        Friend ReadOnly Property Form_About_LicNo() As String
            Get
                Return ResourceManager.GetString("Form_About_LicNo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Business name.
        '''</summary>
        Friend ReadOnly Property Form_About_Owner() As String
            Get
                Return ResourceManager.GetString("Form_About_Owner", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to License due.
        '''</summary>
        Friend ReadOnly Property Form_About_Timeout() As String
            Get
                Return ResourceManager.GetString("Form_About_Timeout", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Version.
        '''</summary>
        Friend ReadOnly Property Form_About_Version() As String
            Get
                Return ResourceManager.GetString("Form_About_Version", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Registration file into program has been succesful loaded.
        '''
        '''Program will be closed. For start program again, start it manualy..
        '''</summary>
        Friend ReadOnly Property Form_Bob_Register_Again() As String
            Get
                Return ResourceManager.GetString("Form_Bob_Register_Again", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Program is not registered!.
        '''</summary>
        Friend ReadOnly Property Form_Bob_Register_Check_Err1() As String
            Get
                Return ResourceManager.GetString("Form_Bob_Register_Check_Err1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Program is not registered!
        '''Program is in demo mode.
        '''
        '''Do you want continue with DEMO license?.
        '''</summary>
        Friend ReadOnly Property Form_Bob_Register_Check_Err2() As String
            Get
                Return ResourceManager.GetString("Form_Bob_Register_Check_Err2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Send mail to support and write-list your &quot;Lic.No.&quot;.
        '''  Obtain so the registration code .reg.
        '''
        '''Program will be closed. For start program again, start it manualy with register file..
        '''</summary>
        Friend ReadOnly Property Form_Bob_Register_Load_End() As String
            Get
                Return ResourceManager.GetString("Form_Bob_Register_Load_End", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Register files (*.reg)|*.reg|All files|*.*.
        '''</summary>
        Friend ReadOnly Property Form_Bob_Register_Load_Filter() As String
            Get
                Return ResourceManager.GetString("Form_Bob_Register_Load_Filter", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Send mail to support and write-list your &quot;Lic.No.&quot;.
        '''  Obtain so the registration code .reg.
        '''
        '''Program will be closed. For start program again, start it manualy with register file..
        '''</summary>
        Friend ReadOnly Property Form_Bob_Register_Save_End() As String
            Get
                Return ResourceManager.GetString("Form_Bob_Register_Save_End", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Register files (*.reg)|*.reg|All files|*.*.
        '''</summary>
        Friend ReadOnly Property Form_Bob_Register_Save_Filter() As String
            Get
                Return ResourceManager.GetString("Form_Bob_Register_Save_Filter", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Save Program registration as.
        '''</summary>
        Friend ReadOnly Property Form_Bob_Register_Save_Title() As String
            Get
                Return ResourceManager.GetString("Form_Bob_Register_Save_Title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Collector file (*.col) |*.col |All (*.*)| *.*.
        '''</summary>
        Friend ReadOnly Property Form_Main_doOpen_Filtr() As String
            Get
                Return ResourceManager.GetString("Form_Main_doOpen_Filtr", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Open collector file.
        '''</summary>
        Friend ReadOnly Property Form_Main_doOpen_Title() As String
            Get
                Return ResourceManager.GetString("Form_Main_doOpen_Title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Temporary Collector file ( *.tmp) |*.tmp|All (*.*)|*.*.
        '''</summary>
        Friend ReadOnly Property Form_Main_doOpenTemp_Filtr() As String
            Get
                Return ResourceManager.GetString("Form_Main_doOpenTemp_Filtr", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to VelvatorCollector (*.col) |*.col |All (*.*)| *.*.
        '''</summary>
        Friend ReadOnly Property Form_Main_doSave_Ext() As String
            Get
                Return ResourceManager.GetString("Form_Main_doSave_Ext", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to VelvatorCollector file (*.col)|*.col|All files (*.*)|*.*.
        '''</summary>
        Friend ReadOnly Property Form_Main_doSave_Filtr() As String
            Get
                Return ResourceManager.GetString("Form_Main_doSave_Filtr", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Save Collector file as.
        '''</summary>
        Friend ReadOnly Property Form_Main_doSave_Title() As String
            Get
                Return ResourceManager.GetString("Form_Main_doSave_Title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Collector file has been succesful saved with HTML format. The interface file (*.col Document) has been saved in Application user folder..
        '''</summary>
        Friend ReadOnly Property Form_Main_doSave_UI() As String
            Get
                Return ResourceManager.GetString("Form_Main_doSave_UI", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Program language has been changed. Program will be closed. For start program again, start it manualy..
        '''</summary>
        Friend ReadOnly Property Form_Parametry_LangChanged() As String
            Get
                Return ResourceManager.GetString("Form_Parametry_LangChanged", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Program language has been changed. Program will be start in current Windows language format..
        '''</summary>
        Friend ReadOnly Property Form_Parametry_LangDefault() As String
            Get
                Return ResourceManager.GetString("Form_Parametry_LangDefault", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Icon1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Icon1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Property.
        '''</summary>
        Friend ReadOnly Property Item_PropertyTab_TabName() As String
            Get
                Return ResourceManager.GetString("Item_PropertyTab_TabName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Item_PropertyTabBmp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Item_PropertyTabBmp", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Do you really want delete Report?.
        '''</summary>
        Friend ReadOnly Property MDIForm_Reports_DeleteQ() As String
            Get
                Return ResourceManager.GetString("MDIForm_Reports_DeleteQ", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to New Report.
        '''</summary>
        Friend ReadOnly Property MDIForm_Reports_NewName() As String
            Get
                Return ResourceManager.GetString("MDIForm_Reports_NewName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Move_Down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Move_Down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Move_Left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Move_Left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Move_Right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Move_Right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Move_Up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Move_Up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property NewCard() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewCard", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property NewDocument() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewDocument", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PrintLandscape() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PrintLandscape", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PrintLandscape1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PrintLandscape1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PrintPreviewDialog() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PrintPreviewDialog", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PrintPreviewHS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PrintPreviewHS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RefreshDocView() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RefreshDocView", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to One or more Fields has been missing..
        '''</summary>
        Friend ReadOnly Property ReportBindingsDlg_AfterCheckFields() As String
            Get
                Return ResourceManager.GetString("ReportBindingsDlg_AfterCheckFields", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Delete Section?.
        '''</summary>
        Friend ReadOnly Property ReportCtrl_DeleteSection() As String
            Get
                Return ResourceManager.GetString("ReportCtrl_DeleteSection", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Label.
        '''</summary>
        Friend ReadOnly Property ReportCtrl_LabelSufix() As String
            Get
                Return ResourceManager.GetString("ReportCtrl_LabelSufix", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Delete Field?.
        '''</summary>
        Friend ReadOnly Property ReportGroupsDlg_DeleteGroupField() As String
            Get
                Return ResourceManager.GetString("ReportGroupsDlg_DeleteGroupField", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Delete Group?.
        '''</summary>
        Friend ReadOnly Property ReportGroupsDlg_DeleteSection() As String
            Get
                Return ResourceManager.GetString("ReportGroupsDlg_DeleteSection", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to New Group.
        '''</summary>
        Friend ReadOnly Property ReportGroupsDlg_New() As String
            Get
                Return ResourceManager.GetString("ReportGroupsDlg_New", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ShowLeft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ShowLeft", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ShowRight() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ShowRight", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property VSObject_Properties() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VSObject_Properties", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to XML list of Item.
        '''</summary>
        Friend ReadOnly Property XMLExport_Items_FileName() As String
            Get
                Return ResourceManager.GetString("XMLExport_Items_FileName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Export file of Items has been created..
        '''</summary>
        Friend ReadOnly Property XMLExport_Items_OK() As String
            Get
                Return ResourceManager.GetString("XMLExport_Items_OK", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to XML list of Properties.
        '''</summary>
        Friend ReadOnly Property XMLExport_Properties_FileName() As String
            Get
                Return ResourceManager.GetString("XMLExport_Properties_FileName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Export file of Properties has been created..
        '''</summary>
        Friend ReadOnly Property XMLExport_Properties_OK() As String
            Get
                Return ResourceManager.GetString("XMLExport_Properties_OK", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Do you want save current program Setting to next time?.
        '''</summary>
        Friend ReadOnly Property XMLExport_Properties_SaveSettings() As String
            Get
                Return ResourceManager.GetString("XMLExport_Properties_SaveSettings", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to XmlList files (*.xml)|*.xml|All files|*.*.
        '''</summary>
        Friend ReadOnly Property XMLImport_doOpen_Filtr() As String
            Get
                Return ResourceManager.GetString("XMLImport_doOpen_Filtr", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Open XML export file.
        '''</summary>
        Friend ReadOnly Property XMLImport_doOpen_Title() As String
            Get
                Return ResourceManager.GetString("XMLImport_doOpen_Title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Import of Item completed. Please Refresh Document View..
        '''</summary>
        Friend ReadOnly Property XMLImport_Items_OnEnd() As String
            Get
                Return ResourceManager.GetString("XMLImport_Items_OnEnd", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Import of Item has been started..
        '''</summary>
        Friend ReadOnly Property XMLImport_Items_OnStart() As String
            Get
                Return ResourceManager.GetString("XMLImport_Items_OnStart", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Import of Property completed. Please Refresh Document View..
        '''</summary>
        Friend ReadOnly Property XMLImport_Properties_OnEnd() As String
            Get
                Return ResourceManager.GetString("XMLImport_Properties_OnEnd", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Import of Property has been started..
        '''</summary>
        Friend ReadOnly Property XMLImport_Properties_OnStart() As String
            Get
                Return ResourceManager.GetString("XMLImport_Properties_OnStart", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ZoomPlus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ZoomPlus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ZoomPMinus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ZoomPMinus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
