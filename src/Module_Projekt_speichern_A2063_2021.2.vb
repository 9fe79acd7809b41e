' Builds an XML element in the ÖNORM A2063 namespace that records the names of twelve grid
' columns, one per VA01 to VA12 entry. It fills the template from Form1.DataGridView1 and hands
' back the finished element.
Imports System.IO.Compression
Imports <xmlns="http://www.oenorm.at/schema/A2063/2021-03-01">
Partial Module Module_Projekt_speichern_A2063_2021
'Namen speichern
    Public Function Namen()

        ' The template holds twelve VA entries, each with an empty name child. The xmlns here
        ' matches the imported default namespace, so the axis lookups below find these elements.
        Dim T05 As XElement =
            <VANamen xmlns="http://www.oenorm.at/schema/A2063/2021-03-01">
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

        ' The descendant axis finds the VA element, and setting Value writes to the first name
        ' child. Entry n takes column n+11, so VA01 gets column 12 and VA12 gets column 23. The
        ' grid needs at least 24 columns, or Columns(index) throws.
        T05...<VA01>.<name>.Value = Form1.DataGridView1.Columns(12).Name
        T05...<VA02>.<name>.Value = Form1.DataGridView1.Columns(13).Name
        T05...<VA03>.<name>.Value = Form1.DataGridView1.Columns(14).Name
        T05...<VA04>.<name>.Value = Form1.DataGridView1.Columns(15).Name
        T05...<VA05>.<name>.Value = Form1.DataGridView1.Columns(16).Name
        T05...<VA06>.<name>.Value = Form1.DataGridView1.Columns(17).Name
        T05...<VA07>.<name>.Value = Form1.DataGridView1.Columns(18).Name
        T05...<VA08>.<name>.Value = Form1.DataGridView1.Columns(19).Name
        T05...<VA09>.<name>.Value = Form1.DataGridView1.Columns(20).Name
        T05...<VA10>.<name>.Value = Form1.DataGridView1.Columns(21).Name
        T05...<VA11>.<name>.Value = Form1.DataGridView1.Columns(22).Name
        T05...<VA12>.<name>.Value = Form1.DataGridView1.Columns(23).Name

        ' The function has no As clause, so callers receive the element typed as Object.
        Return T05

    End Function


End Module
