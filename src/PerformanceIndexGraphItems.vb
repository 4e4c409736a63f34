''' <summary>
''' Holds the data type for one report and twenty on/off flags, one for each index variant; each
''' True flag makes PerformanceIndexGraph write one row pair and one chart line.
''' PerformanceIndexGraphOptions keeps one instance per data type and drops any whose OptionsExist
''' is False.
''' </summary>
Class PerformanceIndexGraphItems
  Inherits ReportOptionsBase
  ''' <summary>
  ''' Fixed by the constructor; passed to most Calc print calls and used for the report's name
  ''' suffix and CPI labels.
  ''' </summary>
  Public dataType As valueType
  Public SPI_E As Boolean = False
  Public SPI_L As Boolean = False
  Public SPIt_E As Boolean = False
  Public SPIt_L As Boolean = False
  Public CPI_E As Boolean = False
  Public CPI_L As Boolean = False
  Public SRI_E As Boolean = False
  Public SRI_L As Boolean = False
  Public SPSPI_E As Boolean = False
  Public SPSPI_L As Boolean = False
  Public PPI_E As Boolean = False
  Public PPI_L As Boolean = False
  Public TCPI_BAC_E As Boolean = False
  Public TCPI_BAC_L As Boolean = False
  Public TCPI_EAC_E As Boolean = False
  Public TCPI_EAC_L As Boolean = False
  Public TSPI_PD_E As Boolean = False
  Public TSPI_PD_L As Boolean = False
  Public TSPI_ED_E As Boolean = False
  Public TSPI_ED_L As Boolean = False


  ''' <summary>
  ''' True when at least one flag is set; a fresh instance returns False because every flag starts
  ''' False.
  ''' </summary>
  Public Overrides Function OptionsExist() As Boolean
    Return SPI_E Or SPI_L Or SPIt_E Or SPIt_L Or CPI_E Or CPI_L Or SRI_E Or SRI_L Or SPSPI_E Or SPSPI_L Or PPI_E Or PPI_L Or TCPI_BAC_E Or TCPI_BAC_L Or TCPI_EAC_E Or TCPI_EAC_L Or TSPI_PD_E Or TSPI_PD_L Or TSPI_ED_E Or TSPI_ED_L
  End Function

  ''' <summary>
  ''' Has no work to do, but is still called by PerformanceIndexGraphOptions.FinaliseOptions before
  ''' OptionsExist.
  ''' </summary>
  Public Overrides Sub FinaliseOptions()
  End Sub

  Public Sub New(ByVal DataType As valueType)
    MyBase.New()
    Me.dataType = DataType
  End Sub
End Class
