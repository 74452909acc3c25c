Namespace My.Resources

    'The program's sounds, embedded from the Resources folder; each call hands out a new stream.
    <HideModuleName()>
    Friend Module Resources

        Private Function Sound(name As String) As IO.Stream
            Return GetType(Resources).Assembly.GetManifestResourceStream(name)
        End Function

        Friend Function letsgo() As IO.Stream
            Return Sound("letsgo")
        End Function

        Friend Function rocknroll() As IO.Stream
            Return Sound("rocknroll")
        End Function

        Friend Function smw_1_up() As IO.Stream
            Return Sound("smw_1_up")
        End Function

        Friend Function smw_stomp1() As IO.Stream
            Return Sound("smw_stomp1")
        End Function

        Friend Function smw_stomp2() As IO.Stream
            Return Sound("smw_stomp2")
        End Function

        Friend Function smw_stomp3() As IO.Stream
            Return Sound("smw_stomp3")
        End Function

        Friend Function smw_stomp4() As IO.Stream
            Return Sound("smw_stomp4")
        End Function

        Friend Function smw_stomp5() As IO.Stream
            Return Sound("smw_stomp5")
        End Function

        Friend Function smw_stomp6() As IO.Stream
            Return Sound("smw_stomp6")
        End Function

        Friend Function smw_stomp7() As IO.Stream
            Return Sound("smw_stomp7")
        End Function

        Friend Function smw_stomp8() As IO.Stream
            Return Sound("smw_stomp8")
        End Function

        Friend Function smw_stomp9() As IO.Stream
            Return Sound("smw_stomp9")
        End Function
    End Module
End Namespace
