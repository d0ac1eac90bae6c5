Namespace EvraNo
Partial Public Class SmartFieldForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declares the form's menu commands and survey controls as Friend WithEvents fields, so
    ''' handler methods can bind to their events through Handles clauses. Each grading row is a
    ''' label followed by four check boxes suffixed U, M, S and Z, with single colour check boxes
    ''' interleaved between rows.
    ''' </summary>
    Friend WithEvents menuCmd As MenuItem
    Friend WithEvents nextCmd As MenuItem
    Friend WithEvents backPanel As Panel
    Friend WithEvents label33 As Label
    Friend WithEvents chkOliepanU As CheckBox
    Friend WithEvents chkOliepanM As CheckBox
    Friend WithEvents chkOliepanS As CheckBox
    Friend WithEvents chkOliepanZ As CheckBox
    Friend WithEvents label35 As Label
    ''' <summary>
    ''' Grade boxes are plain CheckBox controls, so nothing in their type stops two grades of one
    ''' row from being ticked together.
    ''' </summary>
    Friend WithEvents chkH2sU As CheckBox
    Friend WithEvents chkH2sM As CheckBox
    Friend WithEvents chkH2sS As CheckBox
    Friend WithEvents chkH2sZ As CheckBox
    ''' <summary>
    ''' Colour boxes are not tied to any grading row despite their position among the declarations.
    ''' </summary>
    Friend WithEvents chkWit As CheckBox
    Friend WithEvents chkRood As CheckBox
    Friend WithEvents label18 As Label
    Friend WithEvents chkOplosmiddelU As CheckBox
    Friend WithEvents chkOplosmiddelM As CheckBox
    Friend WithEvents chkOplosmiddelS As CheckBox
    Friend WithEvents chkOplosmiddelZ As CheckBox
    Friend WithEvents chkOranje As CheckBox
    Friend WithEvents label30 As Label
    Friend WithEvents chkZeepU As CheckBox
    Friend WithEvents chkZeepM As CheckBox
    Friend WithEvents chkZeepS As CheckBox
    Friend WithEvents chkZeepZ As CheckBox
    Friend WithEvents chkGeel As CheckBox
    Friend WithEvents label31 As Label
    Friend WithEvents chkCreosootU As CheckBox
    Friend WithEvents chkCreosootM As CheckBox
    Friend WithEvents chkCreosootS As CheckBox
    Friend WithEvents chkCreosootZ As CheckBox
    Friend WithEvents chkBeige As CheckBox
    Friend WithEvents label32 As Label
    Friend WithEvents chkAromatenU As CheckBox
    Friend WithEvents chkAromatenM As CheckBox
    Friend WithEvents chkAromatenS As CheckBox
    Friend WithEvents chkAromatenZ As CheckBox
    Friend WithEvents chkGroen As CheckBox
    Friend WithEvents label7 As Label
    Friend WithEvents chkOlieU As CheckBox
    Friend WithEvents chkOlieM As CheckBox
    Friend WithEvents chkOlieS As CheckBox
    Friend WithEvents chkOlieZ As CheckBox
    Friend WithEvents chkBlauw As CheckBox
    Friend WithEvents label17 As Label
    ''' <summary>
    ''' Renaming any field here breaks every Handles clause that names it, since that binding is
    ''' resolved by name at compile time.
    ''' </summary>
    Friend WithEvents chkDieselU As CheckBox
End Class
End Namespace
