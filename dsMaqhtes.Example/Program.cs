/*
 * Runs with no input: the three rows exist only in memory, and the output is one line per row in
 * the order they were added, then the lookup result.
 */
using System;
using SortControl_Test;

// Adds a few students to a dsMaqhtes, finds one by its ΚΩΔΙΚΟΣ and prints what it reads.
class Program
{
    static void Main()
    {
        dsMaqhtes ds = new dsMaqhtes();
        ds.ΜΑΘΗΤΕΣ.AddΜΑΘΗΤΕΣRow("12", false, "ΠΑΠΑΔΟΠΟΥΛΟΣ", new DateTime(2019, 9, 11), "ΕΡΜΟΥ 12", "ΝΙΚΟΣ", "ΑΘΗΝΑ", "Α", "2101234567", "10563", 120.5);
        ds.ΜΑΘΗΤΕΣ.AddΜΑΘΗΤΕΣRow("7", false, "ΓΕΩΡΓΙΟΥ", new DateTime(2020, 9, 10), "ΤΣΙΜΙΣΚΗ 40", "ΕΛΕΝΗ", "ΘΕΣΣΑΛΟΝΙΚΗ", "Β", "2310456789", "54623", 0);
        ds.ΜΑΘΗΤΕΣ.AddΜΑΘΗΤΕΣRow("21", true, "ΚΩΝΣΤΑΝΤΙΝΟΥ", new DateTime(2018, 9, 12), "ΚΟΡΑΗ 3", "ΜΑΡΙΑ", "ΠΑΤΡΑ", "Γ", "2610987654", "26221", 45);

        foreach (dsMaqhtes.ΜΑΘΗΤΕΣRow row in ds.ΜΑΘΗΤΕΣ)
        {
            Console.WriteLine("{0}: {1} {2}, {3}, χρέος {4}", row.ΚΩΔΙΚΟΣ, row.ΕΠΩΝΥΜΟ, row.ΟΝΟΜΑ, row.ΠΕΡΙΟΧΗ, row.ΧΡΕΟΣ);
        }
        // ΚΩΔΙΚΟΣ is not one of the values passed to AddΜΑΘΗΤΕΣRow. The table assigns it, and the
        // tests check that the second row added to a new dsMaqhtes gets 1, so this finds ΓΕΩΡΓΙΟΥ.
        dsMaqhtes.ΜΑΘΗΤΕΣRow found = ds.ΜΑΘΗΤΕΣ.FindByΚΩΔΙΚΟΣ(1);
        Console.WriteLine("ΚΩΔΙΚΟΣ 1: {0} {1}, τάξη {2}", found.ΕΠΩΝΥΜΟ, found.ΟΝΟΜΑ, found.ΤΑΞΗ);
    }
}
