Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "18.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Res_Getriebe
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("NORROVIO.Res_Getriebe", GetType(Res_Getriebe).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
        '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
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
        
        Friend Shared ReadOnly Property HLAE090_D19_A_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HLAE090_D19_A_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property HLAE090_D19_B_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HLAE090_D19_B_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NDF090_D19_D_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NDF090_D19_D_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NDFC090_D19_D_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NDFC090_D19_D_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NGV090_D19_D_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NGV090_D19_D_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NGV090_MDA_D19_D_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NGV090_MDA_D19_D_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PFHE090_D19_D_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PFHE090_D19_D_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PFHE090_D19_M_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PFHE090_D19_M_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PFHE090_MDA_D19_D_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PFHE090_MDA_D19_D_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PFHE090_MDA_D19_M_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PFHE090_MDA_D19_M_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PFHE090_MDA_M_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PFHE090_MDA_M_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLA090_D19_A_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLA090_D19_A_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLA090_D19_B_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLA090_D19_B_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLB080_D19_A_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLB080_D19_A_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLE080_D19_A_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLE080_D19_A_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLE080_D19_B_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLE080_D19_B_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLE080_MDA_A_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLE080_MDA_A_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLE080_MDA_B_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLE080_MDA_B_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLFE090_D19_E_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLFE090_D19_E_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLFE090_MDA_D19_E_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLFE090_MDA_D19_E_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLFN090_D19_D_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLFN090_D19_D_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLFN090_D19_M_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLFN090_D19_M_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLHE080_D19_A_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLHE080_D19_A_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLHE080_D19_B_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLHE080_D19_B_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLHE080_D19_C_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLHE080_D19_C_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLHE080_D19_K_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLHE080_D19_K_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLHE080_MDA_C_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLHE080_MDA_C_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLHE080_MDA_D19_A_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLHE080_MDA_D19_A_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLHE080_MDA_D19_B_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLHE080_MDA_D19_B_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLHE080_MDA_D19_C_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLHE080_MDA_D19_C_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLHE080_MDA_D19_K_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLHE080_MDA_D19_K_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLHE080_MDA_K_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLHE080_MDA_K_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLN090_D19_A_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLN090_D19_A_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLN090_D19_A_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLN090_D19_A_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLN090_D19_B_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLN090_D19_B_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLN090_D19_B_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLN090_D19_B_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLN090_D19_C_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLN090_D19_C_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLN090_D19_C_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLN090_D19_C_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLN090_D19_K_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLN090_D19_K_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLN090_D19_K_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLN090_D19_K_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLN900_D19_C_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLN900_D19_C_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLPA090_D19_A_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLPA090_D19_A_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLPA090_D19_B_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLPA090_D19_B_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLPE090_D19_A_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLPE090_D19_A_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLPE090_D19_B_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLPE090_D19_B_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLPE090_D19_K_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLPE090_D19_K_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLPE090_MDA_A_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLPE090_MDA_A_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLPE090_MDA_B_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLPE090_MDA_B_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLQE080_D19_A_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLQE080_D19_A_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLQE080_D19_B_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLQE080_D19_B_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLQE080_MDA_D19_A_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLQE080_MDA_D19_A_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PLQE080_MDA_D19_B_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PLQE080_MDA_D19_B_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PSBN090_D19_A_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PSBN090_D19_A_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PSBN090_D19_B_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PSBN090_D19_B_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PSFN090_D19_D_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PSFN090_D19_D_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PSFN090_D19_M_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PSFN090_D19_M_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PSN090_D19_A_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PSN090_D19_A_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PSN090_D19_B_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PSN090_D19_B_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PSN090_D19_C_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PSN090_D19_C_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PSN090_D19_K_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PSN090_D19_K_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WGN090_D19_F_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WGN090_D19_F_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WGN090_D19_G_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WGN090_D19_G_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WPLE080_D19_A_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WPLE080_D19_A_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WPLE080_D19_B_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WPLE080_D19_B_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WPLFE090_D19_E_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WPLFE090_D19_E_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WPLHE080_D19_A_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WPLHE080_D19_A_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WPLHE080_D19_B_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WPLHE080_D19_B_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WPLHE080_D19_C_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WPLHE080_D19_C_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WPLHE080_D19_K_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WPLHE080_D19_K_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WPLN090_D19_A_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WPLN090_D19_A_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WPLN090_D19_A_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WPLN090_D19_A_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WPLN090_D19_B_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WPLN090_D19_B_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WPLN090_D19_B_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WPLN090_D19_B_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WPLN090_D19_C_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WPLN090_D19_C_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WPLN090_D19_C_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WPLN090_D19_C_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WPLN090_D19_K_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WPLN090_D19_K_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WPLN090_D19_K_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WPLN090_D19_K_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WPLPE090_D19_A_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WPLPE090_D19_A_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WPLPE090_D19_B_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WPLPE090_D19_B_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WPLQE080_D19_A_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WPLQE080_D19_A_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WPLQE080_D19_B_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WPLQE080_D19_B_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WPSFN090_D19_H_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WPSFN090_D19_H_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WPSFN090_D19_M_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WPSFN090_D19_M_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
