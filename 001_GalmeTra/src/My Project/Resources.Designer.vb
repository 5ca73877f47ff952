Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to the images in Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("GalmeTra.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property _1471075_align_arrow_center_alignment_general_office_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_1471075_align_arrow_center_alignment_general_office_icon"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _1471076_garbage_can_general_office_recycle_bin_rubbish_bin_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_1471076_garbage_can_general_office_recycle_bin_rubbish_bin_icon"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _1471081_compose_create_edit_edit_file_office_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_1471081_compose_create_edit_edit_file_office_icon"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
