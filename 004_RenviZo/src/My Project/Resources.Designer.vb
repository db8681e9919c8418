'------------------------------------------------------------------------------
' My.Resources: the images, the icon and the sound that the program uses.
' The files are in ..\Resources (blank placeholders of the right name and size).
'------------------------------------------------------------------------------

Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property arrow_down() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_down"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_left() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_left"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_right() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_right"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_up() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_up"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property checkmark1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("checkmark1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property close1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("close1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cmdArrow24xw() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cmdArrow24xw"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property contract() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("contract"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property credit_card() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("credit_card"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property eject() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("eject"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gateway() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gateway"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property helpMsgArrowDown() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("helpMsgArrowDown"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property helpMsgArrowUp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("helpMsgArrowUp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property home() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("home"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_account_balance_wallet_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_account_balance_wallet_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_add_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_add_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_assignment_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_assignment_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_autorenew_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_autorenew_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_chevron_left_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_chevron_left_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_close_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_close_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_content_copy_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_content_copy_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_delete_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_delete_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_edit_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_edit_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_expand_less_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_expand_less_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_expand_more_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_expand_more_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_exposure_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_exposure_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_filter_list_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_filter_list_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_folder_open_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_folder_open_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_info_outline_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_info_outline_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_keyboard_arrow_right_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_keyboard_arrow_right_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_keyboard_control_black_36dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_keyboard_control_black_36dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_language_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_language_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_list_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_list_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_local_print_shop_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_local_print_shop_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_message_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_message_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_person_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_person_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_person_outline_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_person_outline_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_play() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_play"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_remove_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_remove_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_reply_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_reply_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ic_star_outline_black_48dp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ic_star_outline_black_48dp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MarketLogo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MarketLogo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property msg_error() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("msg_error"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property msg_info() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("msg_info"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property msg_question() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("msg_question"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property msg_warning() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("msg_warning"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property splash5_8() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("splash5_8"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property splash_NY_2017() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("splash_NY_2017"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property StatusHelpMsg() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("StatusHelpMsg"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property wallet() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("wallet"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TELLAVEL_icon50() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("TELLAVEL_icon50"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property break_ignored() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("break_ignored")
            End Get
        End Property

    End Module
End Namespace
