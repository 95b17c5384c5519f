''' <summary>
''' Four Boolean validation checks a control implements; UCTextboxUnaLinea forwards each to its
''' inner box.
''' </summary>
Public Interface IValidarControl
    Function ZIsValid() As Boolean
    Function ZValidarMasMensaje() As Boolean
    Function ZValidarYCorregirMasMensaje() As Boolean
    Function ZValidarExcuchadorEventoValidated() As Boolean
End Interface
