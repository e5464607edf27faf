' Declares an empty public class with no members or behavior.
Option Explicit On
Imports ObjetosBD
Imports System.Data.SqlClient
Public Class VariablesConexion

End Class
