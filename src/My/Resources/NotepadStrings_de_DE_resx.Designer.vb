Option Strict On
Option Explicit On


Namespace My.Resources
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class NotepadStrings_de_DE_resx
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend Sub New()
            MyBase.New
        End Sub
        
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Notepad.NotepadStrings.de-DE.resx", GetType(NotepadStrings_de_DE_resx).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property str() As String
            Get
                Return ResourceManager.GetString("str", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strAbout() As String
            Get
                Return ResourceManager.GetString("strAbout", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strAboutBox() As String
            Get
                Return ResourceManager.GetString("strAboutBox", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strEnglish() As String
            Get
                Return ResourceManager.GetString("strEnglish", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strFalseFont() As String
            Get
                Return ResourceManager.GetString("strFalseFont", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strFrench() As String
            Get
                Return ResourceManager.GetString("strFrench", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgboxFile() As String
            Get
                Return ResourceManager.GetString("strMsgboxFile", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgboxNoType() As String
            Get
                Return ResourceManager.GetString("strMsgboxNoType", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNew() As String
            Get
                Return ResourceManager.GetString("strNew", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNoMatches() As String
            Get
                Return ResourceManager.GetString("strNoMatches", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNonSavedModif() As String
            Get
                Return ResourceManager.GetString("strNonSavedModif", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNotFound() As String
            Get
                Return ResourceManager.GetString("strNotFound", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNotSaveDescription() As String
            Get
                Return ResourceManager.GetString("strNotSaveDescription", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNoVista() As String
            Get
                Return ResourceManager.GetString("strNoVista", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strOpenFilter() As String
            Get
                Return ResourceManager.GetString("strOpenFilter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strSaveDescription() As String
            Get
                Return ResourceManager.GetString("strSaveDescription", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strSaveFilter() As String
            Get
                Return ResourceManager.GetString("strSaveFilter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strTabOpened() As String
            Get
                Return ResourceManager.GetString("strTabOpened", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strTabsOpened() As String
            Get
                Return ResourceManager.GetString("strTabsOpened", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strWhatDo() As String
            Get
                Return ResourceManager.GetString("strWhatDo", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
