Public Class StartTests

    <Fact>
    Public Sub LoadParamInforReadsTheShippedSettings()
        main_ParamList.LoadParamInfor()
        Assert.Equal(1, main_ParamList.m_intDataSourceType)
        Assert.Equal("001", main_ParamList.m_strLocalChainNo)
    End Sub

End Class
