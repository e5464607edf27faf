' Part of a Windows Forms form that finds and selects a tree node by key and fills the operator
' and type drop-down lists. RecorrerTreeView walks the nodes of Arbol depth-first and compares
' each node's Tag with the form-level value LlaveAux, so LlaveAux must be set before the call.
' Llena_Controles rebuilds twenty comparison lists (groups 1 to 4, slots 0 to 4) and fifteen
' logical-operator lists (groups 1 to 3, slots 0 to 4), and gives each a first-item default. It
' then fills the range-type and type lists with localized text from Idioma.BuscaIdioma.
Option Strict Off
Option Explicit On
Partial Public Class AdmIndicadores_Fondo
    Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Searches Nodos and all their descendants for a node whose Tag equals LlaveAux and makes it
    ''' Arbol's selected node. If nothing matches, the current selection is left unchanged. Nodos is
    ''' never reassigned, so passing it ByRef behaves the same as ByVal here.
    ''' </summary>
    Private Sub RecorrerTreeView(ByRef Nodos As TreeNodeCollection)
        Dim Nodo As TreeNode
        ' Nodes are visited in preorder: a node's own Tag is tested before its children are
        ' searched.
        For Each Nodo In Nodos
            ' Leaf nodes and parent nodes get the same Tag test. Only a parent that fails the test
            ' is searched further.
            If Nodo.Nodes.Count = 0 Then
                ' Tag is an Object, and Option Strict Off lets this comparison be resolved at run
                ' time against whatever type LlaveAux holds.
                If Nodo.Tag = LlaveAux Then
                    Arbol.SelectedNode = Nodo
                    ' Exit Sub leaves only the current level of recursion. With duplicate keys, a
                    ' match deep in one branch returns to the parent's loop, which goes on to
                    ' later siblings. For example, if child A's grandchild and sibling B both
                    ' carry the key, B ends up selected.
                    Exit Sub
                End If
            Else
                If Nodo.Tag = LlaveAux Then
                    Arbol.SelectedNode = Nodo
                    Exit Sub
                Else
                    ' A match found here does not stop the loop at this level, as explained above.
                    RecorrerTreeView(Nodo.Nodes)
                End If
            End If
        Next
    End Sub
	''' <summary>
	''' Clears and repopulates every operator combo on the form, then the range-type and type lists.
	''' Each list is cleared first, so calling this again rebuilds the items instead of adding
	''' duplicates.
	''' </summary>
	Private Sub Llena_Controles()
		
		' Comparison group 1, slots 0 to 4. Every comparison combo gets the same five operators in
		' the same order.
		Me._cboOpComparacion1_0.Items.Clear()
		' Index positions come from the order of these Add calls: 0 is "=", 1 is ">", 2 is ">=", 3
		' is "<" and 4 is "<=". Any code that reads SelectedIndex rather than the text depends on
		' this order.
		Me._cboOpComparacion1_0.Items.Add("=")
		Me._cboOpComparacion1_0.Items.Add(">")
		Me._cboOpComparacion1_0.Items.Add(">=")
		Me._cboOpComparacion1_0.Items.Add("<")
		Me._cboOpComparacion1_0.Items.Add("<=")
		' Index 0 makes "=" the default. Setting SelectedIndex in code raises SelectedIndexChanged
		' if a handler is attached.
		Me._cboOpComparacion1_0.SelectedIndex = 0
		
		Me._cboOpComparacion1_1.Items.Clear()
		Me._cboOpComparacion1_1.Items.Add("=")
		Me._cboOpComparacion1_1.Items.Add(">")
		Me._cboOpComparacion1_1.Items.Add(">=")
		Me._cboOpComparacion1_1.Items.Add("<")
		Me._cboOpComparacion1_1.Items.Add("<=")
		Me._cboOpComparacion1_1.SelectedIndex = 0

        Me._cboOpComparacion1_2.Items.Clear()
        Me._cboOpComparacion1_2.Items.Add("=")
        Me._cboOpComparacion1_2.Items.Add(">")
        Me._cboOpComparacion1_2.Items.Add(">=")
        Me._cboOpComparacion1_2.Items.Add("<")
        Me._cboOpComparacion1_2.Items.Add("<=")
        Me._cboOpComparacion1_2.SelectedIndex = 0

        Me._cboOpComparacion1_3.Items.Clear()
        Me._cboOpComparacion1_3.Items.Add("=")
        Me._cboOpComparacion1_3.Items.Add(">")
        Me._cboOpComparacion1_3.Items.Add(">=")
        Me._cboOpComparacion1_3.Items.Add("<")
        Me._cboOpComparacion1_3.Items.Add("<=")
        Me._cboOpComparacion1_3.SelectedIndex = 0

        Me._cboOpComparacion1_4.Items.Clear()
        Me._cboOpComparacion1_4.Items.Add("=")
        Me._cboOpComparacion1_4.Items.Add(">")
        Me._cboOpComparacion1_4.Items.Add(">=")
        Me._cboOpComparacion1_4.Items.Add("<")
        Me._cboOpComparacion1_4.Items.Add("<=")
        Me._cboOpComparacion1_4.SelectedIndex = 0
		
		' Comparison group 2, filled and defaulted exactly like group 1.
		Me._cboOpComparacion2_0.Items.Clear()
		Me._cboOpComparacion2_0.Items.Add("=")
		Me._cboOpComparacion2_0.Items.Add(">")
		Me._cboOpComparacion2_0.Items.Add(">=")
		Me._cboOpComparacion2_0.Items.Add("<")
		Me._cboOpComparacion2_0.Items.Add("<=")
		Me._cboOpComparacion2_0.SelectedIndex = 0
		
		Me._cboOpComparacion2_1.Items.Clear()
		Me._cboOpComparacion2_1.Items.Add("=")
		Me._cboOpComparacion2_1.Items.Add(">")
		Me._cboOpComparacion2_1.Items.Add(">=")
		Me._cboOpComparacion2_1.Items.Add("<")
		Me._cboOpComparacion2_1.Items.Add("<=")
		Me._cboOpComparacion2_1.SelectedIndex = 0

        Me._cboOpComparacion2_2.Items.Clear()
        Me._cboOpComparacion2_2.Items.Add("=")
        Me._cboOpComparacion2_2.Items.Add(">")
        Me._cboOpComparacion2_2.Items.Add(">=")
        Me._cboOpComparacion2_2.Items.Add("<")
        Me._cboOpComparacion2_2.Items.Add("<=")
        Me._cboOpComparacion2_2.SelectedIndex = 0

        Me._cboOpComparacion2_3.Items.Clear()
        Me._cboOpComparacion2_3.Items.Add("=")
        Me._cboOpComparacion2_3.Items.Add(">")
        Me._cboOpComparacion2_3.Items.Add(">=")
        Me._cboOpComparacion2_3.Items.Add("<")
        Me._cboOpComparacion2_3.Items.Add("<=")
        Me._cboOpComparacion2_3.SelectedIndex = 0

        Me._cboOpComparacion2_4.Items.Clear()
        Me._cboOpComparacion2_4.Items.Add("=")
        Me._cboOpComparacion2_4.Items.Add(">")
        Me._cboOpComparacion2_4.Items.Add(">=")
        Me._cboOpComparacion2_4.Items.Add("<")
        Me._cboOpComparacion2_4.Items.Add("<=")
        Me._cboOpComparacion2_4.SelectedIndex = 0
		
		' Comparison group 3, with the same operators and default.
		Me._cboOpComparacion3_0.Items.Clear()
		Me._cboOpComparacion3_0.Items.Add("=")
		Me._cboOpComparacion3_0.Items.Add(">")
		Me._cboOpComparacion3_0.Items.Add(">=")
		Me._cboOpComparacion3_0.Items.Add("<")
		Me._cboOpComparacion3_0.Items.Add("<=")
		Me._cboOpComparacion3_0.SelectedIndex = 0
		
		Me._cboOpComparacion3_1.Items.Clear()
		Me._cboOpComparacion3_1.Items.Add("=")
		Me._cboOpComparacion3_1.Items.Add(">")
		Me._cboOpComparacion3_1.Items.Add(">=")
		Me._cboOpComparacion3_1.Items.Add("<")
		Me._cboOpComparacion3_1.Items.Add("<=")
		Me._cboOpComparacion3_1.SelectedIndex = 0
		
        Me._cboOpComparacion3_2.Items.Clear()
        Me._cboOpComparacion3_2.Items.Add("=")
        Me._cboOpComparacion3_2.Items.Add(">")
        Me._cboOpComparacion3_2.Items.Add(">=")
        Me._cboOpComparacion3_2.Items.Add("<")
        Me._cboOpComparacion3_2.Items.Add("<=")
        Me._cboOpComparacion3_2.SelectedIndex = 0


        Me._cboOpComparacion3_3.Items.Clear()
        Me._cboOpComparacion3_3.Items.Add("=")
        Me._cboOpComparacion3_3.Items.Add(">")
        Me._cboOpComparacion3_3.Items.Add(">=")
        Me._cboOpComparacion3_3.Items.Add("<")
        Me._cboOpComparacion3_3.Items.Add("<=")
        Me._cboOpComparacion3_3.SelectedIndex = 0


        Me._cboOpComparacion3_4.Items.Clear()
        Me._cboOpComparacion3_4.Items.Add("=")
        Me._cboOpComparacion3_4.Items.Add(">")
        Me._cboOpComparacion3_4.Items.Add(">=")
        Me._cboOpComparacion3_4.Items.Add("<")
        Me._cboOpComparacion3_4.Items.Add("<=")
        Me._cboOpComparacion3_4.SelectedIndex = 0

		
		' Comparison group 4. It is the last comparison group, while the logical lists below only
		' go up to group 3.
		Me._cboOpComparacion4_0.Items.Clear()
		Me._cboOpComparacion4_0.Items.Add("=")
		Me._cboOpComparacion4_0.Items.Add(">")
		Me._cboOpComparacion4_0.Items.Add(">=")
		Me._cboOpComparacion4_0.Items.Add("<")
		Me._cboOpComparacion4_0.Items.Add("<=")
		Me._cboOpComparacion4_0.SelectedIndex = 0
		
		Me._cboOpComparacion4_1.Items.Clear()
		Me._cboOpComparacion4_1.Items.Add("=")
		Me._cboOpComparacion4_1.Items.Add(">")
		Me._cboOpComparacion4_1.Items.Add(">=")
		Me._cboOpComparacion4_1.Items.Add("<")
		Me._cboOpComparacion4_1.Items.Add("<=")
        Me._cboOpComparacion4_1.SelectedIndex = 0

        Me._cboOpComparacion4_2.Items.Clear()
        Me._cboOpComparacion4_2.Items.Add("=")
        Me._cboOpComparacion4_2.Items.Add(">")
        Me._cboOpComparacion4_2.Items.Add(">=")
        Me._cboOpComparacion4_2.Items.Add("<")
        Me._cboOpComparacion4_2.Items.Add("<=")
        Me._cboOpComparacion4_2.SelectedIndex = 0

        Me._cboOpComparacion4_3.Items.Clear()
        Me._cboOpComparacion4_3.Items.Add("=")
        Me._cboOpComparacion4_3.Items.Add(">")
        Me._cboOpComparacion4_3.Items.Add(">=")
        Me._cboOpComparacion4_3.Items.Add("<")
        Me._cboOpComparacion4_3.Items.Add("<=")
        Me._cboOpComparacion4_3.SelectedIndex = 0

        Me._cboOpComparacion4_4.Items.Clear()
        Me._cboOpComparacion4_4.Items.Add("=")
        Me._cboOpComparacion4_4.Items.Add(">")
        Me._cboOpComparacion4_4.Items.Add(">=")
        Me._cboOpComparacion4_4.Items.Add("<")
        Me._cboOpComparacion4_4.Items.Add("<=")
        Me._cboOpComparacion4_4.SelectedIndex = 0

        ' Logical group 1. "AND" and "OR" are added as fixed text, and only the third choice is
        ' localized through Idioma.BuscaIdioma with 451 and the fallback "Ninguno".
        Me._cboOpLogico1_0.Items.Clear()
        Me._cboOpLogico1_0.Items.Add("AND")
        Me._cboOpLogico1_0.Items.Add("OR")
        Me._cboOpLogico1_0.Items.Add(Idioma.BuscaIdioma(451, "Ninguno"))
        ' Index 0 makes "AND" the default, and the localized third entry always sits at index 2.
        Me._cboOpLogico1_0.SelectedIndex = 0

        Me._cboOpLogico1_1.Items.Clear()
        Me._cboOpLogico1_1.Items.Add("AND")
        Me._cboOpLogico1_1.Items.Add("OR")
        Me._cboOpLogico1_1.Items.Add(Idioma.BuscaIdioma(451, "Ninguno"))
        Me._cboOpLogico1_1.SelectedIndex = 0


        Me._cboOpLogico1_2.Items.Clear()
        Me._cboOpLogico1_2.Items.Add("AND")
        Me._cboOpLogico1_2.Items.Add("OR")
        Me._cboOpLogico1_2.Items.Add(Idioma.BuscaIdioma(451, "Ninguno"))
        Me._cboOpLogico1_2.SelectedIndex = 0

        Me._cboOpLogico1_3.Items.Clear()
        Me._cboOpLogico1_3.Items.Add("AND")
        Me._cboOpLogico1_3.Items.Add("OR")
        Me._cboOpLogico1_3.Items.Add(Idioma.BuscaIdioma(451, "Ninguno"))
        Me._cboOpLogico1_3.SelectedIndex = 0

        Me._cboOpLogico1_4.Items.Clear()
        Me._cboOpLogico1_4.Items.Add("AND")
        Me._cboOpLogico1_4.Items.Add("OR")
        Me._cboOpLogico1_4.Items.Add(Idioma.BuscaIdioma(451, "Ninguno"))
        Me._cboOpLogico1_4.SelectedIndex = 0

        ' Logical group 2, with the same three entries and the "AND" default.
        Me._cboOpLogico2_0.Items.Clear()
        Me._cboOpLogico2_0.Items.Add("AND")
        Me._cboOpLogico2_0.Items.Add("OR")
        Me._cboOpLogico2_0.Items.Add(Idioma.BuscaIdioma(451, "Ninguno"))
        Me._cboOpLogico2_0.SelectedIndex = 0

        Me._cboOpLogico2_1.Items.Clear()
        Me._cboOpLogico2_1.Items.Add("AND")
        Me._cboOpLogico2_1.Items.Add("OR")
        Me._cboOpLogico2_1.Items.Add(Idioma.BuscaIdioma(451, "Ninguno"))
        Me._cboOpLogico2_1.SelectedIndex = 0

        Me._cboOpLogico2_2.Items.Clear()
        Me._cboOpLogico2_2.Items.Add("AND")
        Me._cboOpLogico2_2.Items.Add("OR")
        Me._cboOpLogico2_2.Items.Add(Idioma.BuscaIdioma(451, "Ninguno"))
        Me._cboOpLogico2_2.SelectedIndex = 0

        Me._cboOpLogico2_3.Items.Clear()
        Me._cboOpLogico2_3.Items.Add("AND")
        Me._cboOpLogico2_3.Items.Add("OR")
        Me._cboOpLogico2_3.Items.Add(Idioma.BuscaIdioma(451, "Ninguno"))
        Me._cboOpLogico2_3.SelectedIndex = 0

        Me._cboOpLogico2_4.Items.Clear()
        Me._cboOpLogico2_4.Items.Add("AND")
        Me._cboOpLogico2_4.Items.Add("OR")
        Me._cboOpLogico2_4.Items.Add(Idioma.BuscaIdioma(451, "Ninguno"))
        Me._cboOpLogico2_4.SelectedIndex = 0


		' Logical group 3 is the last logical group. There are three logical groups against four
		' comparison groups.
		Me._cboOpLogico3_0.Items.Clear()
		Me._cboOpLogico3_0.Items.Add("AND")
		Me._cboOpLogico3_0.Items.Add("OR")
		Me._cboOpLogico3_0.Items.Add(Idioma.BuscaIdioma(451, "Ninguno"))
		Me._cboOpLogico3_0.SelectedIndex = 0
		
		Me._cboOpLogico3_1.Items.Clear()
		Me._cboOpLogico3_1.Items.Add("AND")
		Me._cboOpLogico3_1.Items.Add("OR")
		Me._cboOpLogico3_1.Items.Add(Idioma.BuscaIdioma(451, "Ninguno"))
		Me._cboOpLogico3_1.SelectedIndex = 0
		
		Me._cboOpLogico3_2.Items.Clear()
		Me._cboOpLogico3_2.Items.Add("AND")
		Me._cboOpLogico3_2.Items.Add("OR")
		Me._cboOpLogico3_2.Items.Add(Idioma.BuscaIdioma(451, "Ninguno"))
		Me._cboOpLogico3_2.SelectedIndex = 0
		
		Me._cboOpLogico3_3.Items.Clear()
		Me._cboOpLogico3_3.Items.Add("AND")
		Me._cboOpLogico3_3.Items.Add("OR")
		Me._cboOpLogico3_3.Items.Add(Idioma.BuscaIdioma(451, "Ninguno"))
		Me._cboOpLogico3_3.SelectedIndex = 0
		
		Me._cboOpLogico3_4.Items.Clear()
		Me._cboOpLogico3_4.Items.Add("AND")
		Me._cboOpLogico3_4.Items.Add("OR")
		Me._cboOpLogico3_4.Items.Add(Idioma.BuscaIdioma(451, "Ninguno"))
		Me._cboOpLogico3_4.SelectedIndex = 0

        ' Both range-type entries come from Idioma.BuscaIdioma with their numeric keys and Spanish
        ' fallbacks, so the visible text can vary by language while the positions stay 0 and 1.
        Me.cboTipoRango.Items.Clear()
        Me.cboTipoRango.Items.Add(Idioma.BuscaIdioma(473, "Numérico"))
        ' No SelectedIndex is set for this list, so after Clear it starts with no selection (-1)
        ' until other code or the user picks an entry.
        Me.cboTipoRango.Items.Add(Idioma.BuscaIdioma(488, "Promedio"))

        ' The type list is filled the same way, with index 0 from key 307 and index 1 from key
        ' 375, and it is also left without a selection.
        Me.cboTipo.Items.Clear()
        Me.cboTipo.Items.Add(Idioma.BuscaIdioma(307, "Base"))
        Me.cboTipo.Items.Add(Idioma.BuscaIdioma(375, "Derivado"))
	End Sub

End Class
