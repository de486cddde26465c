''' <summary>
''' Costruzione del motore grafico: il temporizzatore di rendering (fermo finché RENDERING_STATE non
''' lo accende), i due font bitmap delle etichette degli sprite (INIZIALIZZA ne crea le texture sul
''' device) e il rilascio del device quando il controllo perde la finestra.
''' </summary>
Partial Public Class PictureBox_TortavioGraphicsEngine

    Public Sub New()
        MyBase.New()
        Try
            _TIMER_RENDERING = New Timer
            _TIMER_RENDERING.Interval = _TIMER_RENDERING_TIME
            _TIMER_RENDERING.Enabled = False
            AddHandler _TIMER_RENDERING.Tick, AddressOf _TIMER_RENDERING_Tick

            _MyRnd = New Random
            _TEXTURE_FONDALE_PATH = ""
            ' un flag di selezione per ogni indice di sprite che il colore di identificazione può dare (0-65535)
            ReDim _SPRITES_SELEZIONATI(65535)

            ' etichetta principale: testo bianco bordato di nero; etichetta _Testo_4: testo nero su fondo giallo
            _BFClass = New BitmapFont(New Font("Arial", 9, FontStyle.Bold), 0, False, Color.Yellow, True, Color.Black, Color.White, True)
            _BFClass2 = New BitmapFont(New Font("Arial", 8, FontStyle.Bold), 0, True, Color.Yellow, False, Color.Black, Color.Black, True)

            AddHandler Me.HandleDestroyed, AddressOf Destroy
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
