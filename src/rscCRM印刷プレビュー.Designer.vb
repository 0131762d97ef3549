Namespace My.Resources

    ''' <summary>
    ''' rscCRM印刷プレビュー.resx のリソースを型指定で読み出す
    ''' </summary>
    Friend Module rscCRM印刷プレビュー

        Private m_ResourceManager As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If m_ResourceManager Is Nothing Then
                    m_ResourceManager = New Global.System.Resources.ResourceManager("AS_ActiveReports2014.rscCRM印刷プレビュー", GetType(rscCRM印刷プレビュー).Assembly)
                End If
                Return m_ResourceManager
            End Get
        End Property

        Friend ReadOnly Property icon_printer() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("icon_printer"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property icon_close() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("icon_close"), System.Drawing.Icon)
            End Get
        End Property

    End Module

End Namespace
