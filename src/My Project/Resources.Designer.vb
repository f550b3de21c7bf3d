Namespace My.Resources
    ' The project's own resources: blank 16x16 placeholder images, read from Resources.resx.
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("VersionChecker.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property About() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("About"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Add"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Copy() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Copy"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Delete"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Edit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Edit"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Exit_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Exit_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FaceBook() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FaceBook"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FolderOpen() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FolderOpen"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property HomePage() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("HomePage"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Mail() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Mail"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MoveDown() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MoveDown"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MoveUp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MoveUp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Ok() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Ok"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Options() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Options"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Run() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Run"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RunAll() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RunAll"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property StatusError() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("StatusError"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property StatusOK() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("StatusOK"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property StatusUnk() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("StatusUnk"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property StatusUpdate() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("StatusUpdate"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property StatusWarning() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("StatusWarning"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Stop_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Stop_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Www() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Www"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
