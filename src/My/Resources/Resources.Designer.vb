Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  指定したカルチャに対するローカライズされた文字列などを検索するための、厳密に型指定されたリソース クラスです。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  このクラスで使用されているキャッシュされた ResourceManager インスタンスを返します。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Dokuseki.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  現在のスレッドの CurrentUICulture プロパティをオーバーライドします。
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
        
        Friend ReadOnly Property AVLEFIX_ASSUME() As String
            Get
                Return ResourceManager.GetString("AVLEFIX_ASSUME", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property AVLEFIX_FISH_C() As String
            Get
                Return ResourceManager.GetString("AVLEFIX_FISH_C", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property AVLEFIX_FISH_R() As String
            Get
                Return ResourceManager.GetString("AVLEFIX_FISH_R", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property AVLEFIX_LOCKEDCANDIDATES_BTOC_2() As String
            Get
                Return ResourceManager.GetString("AVLEFIX_LOCKEDCANDIDATES_BTOC_2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property AVLEFIX_LOCKEDCANDIDATES_BTOC_3() As String
            Get
                Return ResourceManager.GetString("AVLEFIX_LOCKEDCANDIDATES_BTOC_3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property AVLEFIX_LOCKEDCANDIDATES_BTOR_2() As String
            Get
                Return ResourceManager.GetString("AVLEFIX_LOCKEDCANDIDATES_BTOR_2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property AVLEFIX_LOCKEDCANDIDATES_BTOR_3() As String
            Get
                Return ResourceManager.GetString("AVLEFIX_LOCKEDCANDIDATES_BTOR_3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property AVLEFIX_LOCKEDCANDIDATES_CTOB_2() As String
            Get
                Return ResourceManager.GetString("AVLEFIX_LOCKEDCANDIDATES_CTOB_2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property AVLEFIX_LOCKEDCANDIDATES_CTOB_3() As String
            Get
                Return ResourceManager.GetString("AVLEFIX_LOCKEDCANDIDATES_CTOB_3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property AVLEFIX_LOCKEDCANDIDATES_RTOB_2() As String
            Get
                Return ResourceManager.GetString("AVLEFIX_LOCKEDCANDIDATES_RTOB_2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property AVLEFIX_LOCKEDCANDIDATES_RTOB_3() As String
            Get
                Return ResourceManager.GetString("AVLEFIX_LOCKEDCANDIDATES_RTOB_3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property AVLEFIX_SUBSET_B() As String
            Get
                Return ResourceManager.GetString("AVLEFIX_SUBSET_B", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property AVLEFIX_SUBSET_BN() As String
            Get
                Return ResourceManager.GetString("AVLEFIX_SUBSET_BN", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property AVLEFIX_SUBSET_C() As String
            Get
                Return ResourceManager.GetString("AVLEFIX_SUBSET_C", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property AVLEFIX_SUBSET_CN() As String
            Get
                Return ResourceManager.GetString("AVLEFIX_SUBSET_CN", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property AVLEFIX_SUBSET_R() As String
            Get
                Return ResourceManager.GetString("AVLEFIX_SUBSET_R", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property AVLEFIX_SUBSET_RN() As String
            Get
                Return ResourceManager.GetString("AVLEFIX_SUBSET_RN", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property END_EXIT() As String
            Get
                Return ResourceManager.GetString("END_EXIT", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property END_MANY() As String
            Get
                Return ResourceManager.GetString("END_MANY", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property END_OKEY() As String
            Get
                Return ResourceManager.GetString("END_OKEY", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property END_OVER() As String
            Get
                Return ResourceManager.GetString("END_OVER", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property END_OVER_NUM() As String
            Get
                Return ResourceManager.GetString("END_OVER_NUM", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property HELP_URL() As String
            Get
                Return ResourceManager.GetString("HELP_URL", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MSG_ALL_CLEAR() As String
            Get
                Return ResourceManager.GetString("MSG_ALL_CLEAR", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MSG_ANS_SUM() As String
            Get
                Return ResourceManager.GetString("MSG_ANS_SUM", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MSG_BFR_ASS() As String
            Get
                Return ResourceManager.GetString("MSG_BFR_ASS", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MSG_DIFF_BLOCKEN() As String
            Get
                Return ResourceManager.GetString("MSG_DIFF_BLOCKEN", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MSG_DIFF_FULLHOUSE() As String
            Get
                Return ResourceManager.GetString("MSG_DIFF_FULLHOUSE", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MSG_DIFF_IGETA() As String
            Get
                Return ResourceManager.GetString("MSG_DIFF_IGETA", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MSG_DIFF_IZURE() As String
            Get
                Return ResourceManager.GetString("MSG_DIFF_IZURE", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MSG_DIFF_KATEI() As String
            Get
                Return ResourceManager.GetString("MSG_DIFF_KATEI", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MSG_DIFF_LETME() As String
            Get
                Return ResourceManager.GetString("MSG_DIFF_LETME", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MSG_DIFF_MASUMI() As String
            Get
                Return ResourceManager.GetString("MSG_DIFF_MASUMI", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MSG_DIFF_YOYAKU() As String
            Get
                Return ResourceManager.GetString("MSG_DIFF_YOYAKU", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MSG_END_PG() As String
            Get
                Return ResourceManager.GetString("MSG_END_PG", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MSG_FINISH() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MSG_INIT_NG() As String
            Get
                Return ResourceManager.GetString("MSG_INIT_NG", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MSG_MANY_ANS() As String
            Get
                Return ResourceManager.GetString("MSG_MANY_ANS", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MSG_MEMORY() As String
            Get
                Return ResourceManager.GetString("MSG_MEMORY", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MSG_NO_ANS() As String
            Get
                Return ResourceManager.GetString("MSG_NO_ANS", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MSG_NOT_HELP_FILE() As String
            Get
                Return ResourceManager.GetString("MSG_NOT_HELP_FILE", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MSG_NOT_SOLV() As String
            Get
                Return ResourceManager.GetString("MSG_NOT_SOLV", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MSG_OTHER_ERR() As String
            Get
                Return ResourceManager.GetString("MSG_OTHER_ERR", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property UITXT_ANALYZE() As String
            Get
                Return ResourceManager.GetString("UITXT_ANALYZE", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property UITXT_ANALYZING() As String
            Get
                Return ResourceManager.GetString("UITXT_ANALYZING", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VALFIX_FULLHOUSE() As String
            Get
                Return ResourceManager.GetString("VALFIX_FULLHOUSE", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VALFIX_LIKELYCELLS_B() As String
            Get
                Return ResourceManager.GetString("VALFIX_LIKELYCELLS_B", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VALFIX_LIKELYCELLS_C() As String
            Get
                Return ResourceManager.GetString("VALFIX_LIKELYCELLS_C", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VALFIX_LIKELYCELLS_DD() As String
            Get
                Return ResourceManager.GetString("VALFIX_LIKELYCELLS_DD", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VALFIX_LIKELYCELLS_DU() As String
            Get
                Return ResourceManager.GetString("VALFIX_LIKELYCELLS_DU", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VALFIX_LIKELYCELLS_R() As String
            Get
                Return ResourceManager.GetString("VALFIX_LIKELYCELLS_R", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VALFIX_LIKELYNUMBERS() As String
            Get
                Return ResourceManager.GetString("VALFIX_LIKELYNUMBERS", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VER_COPYRIGHT() As String
            Get
                Return ResourceManager.GetString("VER_COPYRIGHT", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VER_SYSNAME() As String
            Get
                Return ResourceManager.GetString("VER_SYSNAME", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VER_VEASION() As String
            Get
                Return ResourceManager.GetString("VER_VEASION", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
