''' <summary>
''' Holds the application-wide single instances that every class reaches by name, and main builds
''' the in-memory table schemas before anything is loaded or saved. main first replaces sf with a
''' fresh instance carrying the price setting. It then defines identical "Bilder" and "Bitmap"
''' tables in both db.DsSpeichernXML and db.DsLadenXML. Last, it gives db2 structure-only copies of
''' both sets.
''' </summary>
Module ModuleInit


    ''' <summary>
    ''' These are created when the module is first used, and ClassMenü works through them by these
    ''' names.
    ''' </summary>
    Public foto As New ClassFoto
    Public db As New ClassDatenbank
    Public db2 As New ClassDatenbank
    Public sf As New ClassSF
    Public menü As New ClassMenü

    Sub main()

        ' This replaces the instance created at declaration, so every caller from here on uses
        ' this one, with preis set.
        sf = New ClassSF()
        sf.preis = My.Settings.preis

        'Initialisiere Dataset

        'Bilderliste
        db.DsSpeichernXML.Tables.Add("Bilder")

        With db.DsSpeichernXML.Tables("Bilder")

            .Columns.Add("Name", System.Type.GetType("System.String"))
            .Columns.Add("Titel", System.Type.GetType("System.String"))
            .Columns.Add("Key", System.Type.GetType("System.String"))
            .Columns.Add("Datum", System.Type.GetType("System.DateTime"))
            .Columns.Add("Ausgeblendet", System.Type.GetType("System.Boolean"))
            .Columns.Add("Bild", System.Type.GetType("System.Byte[]"))
            ' Int16 limits Breite and Höhe to 32767.
            .Columns.Add("Breite", System.Type.GetType("System.Int16"))
            .Columns.Add("Höhe", System.Type.GetType("System.Int16"))

        End With


        'Bilder als bitmap
        db.DsSpeichernXML.Tables.Add("Bitmap")

        With db.DsSpeichernXML.Tables("Bitmap")

            .Columns.Add("Name", System.Type.GetType("System.String"))
            .Columns.Add("DatumLetzteÄnderung", System.Type.GetType("System.DateTime"))
            .Columns.Add("Bild", System.Type.GetType("System.Byte[]"))

        End With


        db.DsLadenXML.Tables.Add("Bilder")

        'Bilderliste
        With db.DsLadenXML.Tables("Bilder")

            ' The load set repeats the save set column for column, so names and types must be
            ' changed in both places together.
            .Columns.Add("Name", System.Type.GetType("System.String"))
            .Columns.Add("Titel", System.Type.GetType("System.String"))
            .Columns.Add("Key", System.Type.GetType("System.String"))
            .Columns.Add("Datum", System.Type.GetType("System.DateTime"))
            .Columns.Add("Ausgeblendet", System.Type.GetType("System.Boolean"))
            .Columns.Add("Bild", System.Type.GetType("System.Byte[]"))
            .Columns.Add("Breite", System.Type.GetType("System.Int16"))
            .Columns.Add("Höhe", System.Type.GetType("System.Int16"))

        End With

        'Bilder als bitmap

        db.DsLadenXML.Tables.Add("Bitmap")

        With db.DsLadenXML.Tables("Bitmap")

            .Columns.Add("Name", System.Type.GetType("System.String"))
            .Columns.Add("DatumLetzteÄnderung", System.Type.GetType("System.DateTime"))
            .Columns.Add("Bild", System.Type.GetType("System.Byte[]"))

        End With


        ' Clone copies tables and columns but no rows, so db2 starts empty with the same schema;
        ' it must run after the tables above are defined.
        db2.DsLadenXML = db.DsLadenXML.Clone()
        db2.DsSpeichernXML = db.DsSpeichernXML.Clone()

    End Sub

End Module
