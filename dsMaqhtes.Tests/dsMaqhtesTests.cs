/*
 * Checks dsMaqhtes with xUnit facts: key assignment and lookup, how typed columns handle null, XML
 * and binary round trips, cloning, and typed row events. WithTwoStudents builds a new fixture for
 * each fact. AssertStudents holds both serialization facts to the same expectations, so the XML
 * and binary paths must give back identical typed results.
 */
using System;
using System.Data;
using System.IO;
using System.Runtime.Serialization.Formatters.Binary;
using System.Xml.Serialization;
using SortControl_Test;
using Xunit;

public class dsMaqhtesTests
{
    /// <summary>
    /// Row order matters: the second row, ΓΕΩΡΓΙΟΥ with the true flag, is the one AssertStudents
    /// expects to find under ΚΩΔΙΚΟΣ 1.
    /// </summary>
    static dsMaqhtes WithTwoStudents()
    {
        dsMaqhtes ds = new dsMaqhtes();
        ds.ΜΑΘΗΤΕΣ.AddΜΑΘΗΤΕΣRow("12", false, "ΠΑΠΑΔΟΠΟΥΛΟΣ", new DateTime(2019, 9, 11), "ΕΡΜΟΥ 12", "ΝΙΚΟΣ", "ΑΘΗΝΑ", "Α", "2101234567", "10563", 120.5);
        ds.ΜΑΘΗΤΕΣ.AddΜΑΘΗΤΕΣRow("7", true, "ΓΕΩΡΓΙΟΥ", new DateTime(2020, 9, 10), "ΤΣΙΜΙΣΚΗ 40", "ΕΛΕΝΗ", "ΘΕΣΣΑΛΟΝΙΚΗ", "Β", "2310456789", "54623", 0);
        return ds;
    }

    /// <summary>
    /// Passes only if the table comes back as the typed ΜΑΘΗΤΕΣDataTable rather than a plain
    /// DataTable, with the key, bool and date of each row intact.
    /// </summary>
    static void AssertStudents(dsMaqhtes ds)
    {
        Assert.IsType<dsMaqhtes.ΜΑΘΗΤΕΣDataTable>(ds.ΜΑΘΗΤΕΣ);
        Assert.Equal(2, ds.ΜΑΘΗΤΕΣ.Count);
        dsMaqhtes.ΜΑΘΗΤΕΣRow row = ds.ΜΑΘΗΤΕΣ.FindByΚΩΔΙΚΟΣ(1);
        Assert.Equal("ΓΕΩΡΓΙΟΥ", row.ΕΠΩΝΥΜΟ);
        Assert.True(row.ΔΙΕΚΟΨΕ);
        Assert.Equal(new DateTime(2020, 9, 10), row.ΗΜΕΡ_ΕΙΣΑΓΩΓΗΣ);
    }

    [Fact]
    public void AddedRowsGetTheirOwnCodeAndAreFoundByIt()
    {
        dsMaqhtes ds = WithTwoStudents();
        dsMaqhtes.ΜΑΘΗΤΕΣRow first = ds.ΜΑΘΗΤΕΣ[0];
        dsMaqhtes.ΜΑΘΗΤΕΣRow second = ds.ΜΑΘΗΤΕΣ[1];
        Assert.NotEqual(first.ΚΩΔΙΚΟΣ, second.ΚΩΔΙΚΟΣ);
        Assert.Same(second, ds.ΜΑΘΗΤΕΣ.FindByΚΩΔΙΚΟΣ(second.ΚΩΔΙΚΟΣ));
        Assert.Equal("ΝΙΚΟΣ", ds.ΜΑΘΗΤΕΣ.FindByΚΩΔΙΚΟΣ(first.ΚΩΔΙΚΟΣ).ΟΝΟΜΑ);
        // A code that no row has gives null, not an exception.
        Assert.Null(ds.ΜΑΘΗΤΕΣ.FindByΚΩΔΙΚΟΣ(99));
    }

    [Fact]
    public void ReadingAMissingValueThrowsWhileIsNullSaysSo()
    {
        dsMaqhtes ds = new dsMaqhtes();
        dsMaqhtes.ΜΑΘΗΤΕΣRow row = ds.ΜΑΘΗΤΕΣ.NewΜΑΘΗΤΕΣRow();
        // A row added with nothing set is still accepted, and each of its columns reads as null.
        ds.ΜΑΘΗΤΕΣ.AddΜΑΘΗΤΕΣRow(row);
        Assert.True(row.IsΧΡΕΟΣNull());
        // Typed getters throw StrongTypingException on a null column instead of returning a
        // default, for numbers and strings alike, so callers check IsΧΡΕΟΣNull first.
        Assert.Throws<StrongTypingException>(() => row.ΧΡΕΟΣ);
        Assert.Throws<StrongTypingException>(() => row.ΕΠΩΝΥΜΟ);

        // Zero counts as a value distinct from null, and SetΧΡΕΟΣNull turns the column back to
        // null.
        row.ΧΡΕΟΣ = 0;
        Assert.False(row.IsΧΡΕΟΣNull());
        Assert.Equal(0, row.ΧΡΕΟΣ);
        row.SetΧΡΕΟΣNull();
        Assert.True(row.IsΧΡΕΟΣNull());
    }

    [Fact]
    public void XmlSerializerRoundTripGivesBackTheTypedTable()
    {
        XmlSerializer serializer = new XmlSerializer(typeof(dsMaqhtes));
        StringWriter writer = new StringWriter();
        serializer.Serialize(writer, WithTwoStudents());
        AssertStudents((dsMaqhtes)serializer.Deserialize(new StringReader(writer.ToString())));
    }

    [Fact]
    public void BinaryRoundTripGivesBackTheTypedTable()
    {
        BinaryFormatter formatter = new BinaryFormatter();
        MemoryStream stream = new MemoryStream();
        formatter.Serialize(stream, WithTwoStudents());
        // Rewinds the stream so that Deserialize reads from the start of what Serialize just
        // wrote.
        stream.Position = 0;
        AssertStudents((dsMaqhtes)formatter.Deserialize(stream));
    }

    [Fact]
    public void CloneKeepsTheTypedTableAndRemovingItClearsTheProperty()
    {
        dsMaqhtes ds = WithTwoStudents();
        // Clone copies the schema but not the rows, so the copy starts with an empty typed table
        // that still accepts typed rows.
        dsMaqhtes clone = (dsMaqhtes)ds.Clone();
        Assert.IsType<dsMaqhtes.ΜΑΘΗΤΕΣDataTable>(clone.ΜΑΘΗΤΕΣ);
        Assert.Equal(0, clone.ΜΑΘΗΤΕΣ.Count);
        clone.ΜΑΘΗΤΕΣ.AddΜΑΘΗΤΕΣRow("1", false, "ΑΛΕΞΙΟΥ", DateTime.Today, "", "ΔΗΜΗΤΡΗΣ", "", "Α", "", "", 0);
        Assert.Equal("ΑΛΕΞΙΟΥ", clone.ΜΑΘΗΤΕΣ[0].ΕΠΩΝΥΜΟ);

        // After the table is removed from Tables, the ΜΑΘΗΤΕΣ property returns null instead of the
        // removed table.
        ds.Tables.Remove(ds.ΜΑΘΗΤΕΣ);
        Assert.Null(ds.ΜΑΘΗΤΕΣ);
    }

    [Fact]
    public void TypedRowEventsReachTheirHandlers()
    {
        dsMaqhtes ds = WithTwoStudents();
        dsMaqhtes.ΜΑΘΗΤΕΣRow changed = null;
        DataRowAction action = DataRowAction.Nothing;
        dsMaqhtes.ΜΑΘΗΤΕΣRow deleting = null;
        ds.ΜΑΘΗΤΕΣ.ΜΑΘΗΤΕΣRowChanged += (sender, e) => { changed = e.Row; action = e.Action; };
        ds.ΜΑΘΗΤΕΣ.ΜΑΘΗΤΕΣRowDeleting += (sender, e) => deleting = e.Row;

        // Setting a single column raises ΜΑΘΗΤΕΣRowChanged with the typed row and the action
        // Change.
        ds.ΜΑΘΗΤΕΣ[0].ΟΝΟΜΑ = "ΝΙΚΟΛΑΟΣ";
        Assert.Same(ds.ΜΑΘΗΤΕΣ[0], changed);
        Assert.Equal(DataRowAction.Change, action);
        dsMaqhtes.ΜΑΘΗΤΕΣRow second = ds.ΜΑΘΗΤΕΣ[1];
        // RemoveΜΑΘΗΤΕΣRow raises ΜΑΘΗΤΕΣRowDeleting with this row before it leaves the table.
        ds.ΜΑΘΗΤΕΣ.RemoveΜΑΘΗΤΕΣRow(second);
        Assert.Same(second, deleting);
    }
}
