' Builds an XML element that records the names of twelve grid columns of Form1.DataGridView1 under
' the A2063 namespace. Namen first creates a literal template of VA01 to VA12 entries, each with
' an empty name, and then copies one column name into each entry in order. The Imports line makes
' the unprefixed element names in the axis lookups below match the namespace declared on the
' literal.
Imports <xmlns="http://www.oenorm.at/schema/A2063/2015-07-15">

Partial Module Module_Projekt_speichern_A2063_2015

    ''' <summary>
    ''' Has no As clause, so the filled VANamen element is returned typed as Object.
    ''' </summary>
    Function Namen()
        ' Every VA entry exists up front with one empty name child, so each assignment below finds
        ' exactly one target.
        Dim xnames = <VANamen xmlns="http://www.oenorm.at/schema/A2063/2015-07-15">
                         <VA01>
                             <name></name>
                         </VA01>
                         <VA02>
                             <name></name>
                         </VA02>
                         <VA03>
                             <name></name>
                         </VA03>
                         <VA04>
                             <name></name>
                         </VA04>
                         <VA05>
                             <name></name>
                         </VA05>
                         <VA06>
                             <name></name>
                         </VA06>
                         <VA07>
                             <name></name>
                         </VA07>
                         <VA08>
                             <name></name>
                         </VA08>
                         <VA09>
                             <name></name>
                         </VA09>
                         <VA10>
                             <name></name>
                         </VA10>
                         <VA11>
                             <name></name>
                         </VA11>
                         <VA12>
                             <name></name>
                         </VA12>
                     </VANamen>

        ' The column index is the VA number plus 11: VA01 takes column 12 and VA12 takes column
        ' 23, so the grid needs at least 24 columns or Columns(n) throws.
        xnames...<VA01>.<name>.Value = Form1.DataGridView1.Columns(12).Name
        xnames...<VA02>.<name>.Value = Form1.DataGridView1.Columns(13).Name
        xnames...<VA03>.<name>.Value = Form1.DataGridView1.Columns(14).Name
        xnames...<VA04>.<name>.Value = Form1.DataGridView1.Columns(15).Name
        xnames...<VA05>.<name>.Value = Form1.DataGridView1.Columns(16).Name
        xnames...<VA06>.<name>.Value = Form1.DataGridView1.Columns(17).Name
        xnames...<VA07>.<name>.Value = Form1.DataGridView1.Columns(18).Name
        xnames...<VA08>.<name>.Value = Form1.DataGridView1.Columns(19).Name
        xnames...<VA09>.<name>.Value = Form1.DataGridView1.Columns(20).Name
        xnames...<VA10>.<name>.Value = Form1.DataGridView1.Columns(21).Name
        xnames...<VA11>.<name>.Value = Form1.DataGridView1.Columns(22).Name
        xnames...<VA12>.<name>.Value = Form1.DataGridView1.Columns(23).Name

        ' The element is returned unsaved, so the caller decides where it goes.
        Return xnames
    End Function


End Module
