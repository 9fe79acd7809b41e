' Builds the VANamen XML element for a project save by taking the names of twelve consecutive
' columns of Form1's DataGridView1 and wrapping each one in a numbered VA element.
Partial Module Module_Projekt_speichern_A2063_2009

    ''' <summary>
    ''' Column names are read from the grid when the function is called, and columns 12 to 23 map in
    ''' order to VA01 to VA12, so column 17, for example, becomes VA06.
    ''' </summary>
    Public Function Namen()

        Dim XML_VANamen As XElement
        ' The default namespace declared on VANamen is inherited by every child, so each VA
        ' element and its name element sit in that namespace.
        XML_VANamen =
            <VANamen xmlns="http://www.oenorm.at/schema/A2063/2009-06-01">
                <VA01><name><%= Form1.DataGridView1.Columns(12).Name %></name></VA01>
                <VA02><name><%= Form1.DataGridView1.Columns(13).Name %></name></VA02>
                <VA03><name><%= Form1.DataGridView1.Columns(14).Name %></name></VA03>
                <VA04><name><%= Form1.DataGridView1.Columns(15).Name %></name></VA04>
                <VA05><name><%= Form1.DataGridView1.Columns(16).Name %></name></VA05>
                <VA06><name><%= Form1.DataGridView1.Columns(17).Name %></name></VA06>
                <VA07><name><%= Form1.DataGridView1.Columns(18).Name %></name></VA07>
                <VA08><name><%= Form1.DataGridView1.Columns(19).Name %></name></VA08>
                <VA09><name><%= Form1.DataGridView1.Columns(20).Name %></name></VA09>
                <VA10><name><%= Form1.DataGridView1.Columns(21).Name %></name></VA10>
                <VA11><name><%= Form1.DataGridView1.Columns(22).Name %></name></VA11>
                <VA12><name><%= Form1.DataGridView1.Columns(23).Name %></name></VA12>
            </VANamen>

        Return XML_VANamen
    End Function
End Module
