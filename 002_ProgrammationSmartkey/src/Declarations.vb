Namespace Global.ECIApp

   Public Class Declarations

      ''' <summary>
      ''' The suite's modules; each value is the module's bit in a key's module sum.
      ''' </summary>
      Public Enum TypeModule
         eDescriptif = 1
         eEstimatif = 2
         eQUANTITATIF = 4
         eMetrePocket = 8
         eAppelOffre = 16
         eEcobanque = 32
         eModuleBase = 128
         eTemps = 256
         eSUIVI = 512
         eHONO = 1024
         ePlanningExtension = 2048
         eCRC = 4096
         eOpenStim = 16384
      End Enum

   End Class

End Namespace
