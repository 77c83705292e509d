Imports System.ComponentModel
Imports System.Windows.Forms

''' <summary>
''' The licence check at start (set_version) against the registration stand-in, which refuses
''' every call, and the registration window's field checks.
''' </summary>
Public Class RegistrationTests
    ''' <summary>
    ''' A single registry object both writes the values and is handed to set_version, which reads
    ''' them.
    ''' </summary>
    Private ReadOnly reg As New registry

    Private Sub store(ByVal id As String, ByVal expires As String, ByVal attempts As String)
        ' The three values are written under CNSTregistryhive. In these tests they are the
        ' registration id, the expiry date and the count of attempts.
        For Each v In {Tuple.Create("_seltevan1", id), Tuple.Create("_seltevan3", expires), Tuple.Create("_seltevan4", attempts)}
            reg.write_registry_valye(Global.DupChecker.DupChecker.CNSTregistryhive, v.Item1, v.Item2, True)
        Next
    End Sub

    Private Function welcome() As String
        ' The welcome label shows the licence state worked out by set_version.
        Return control_of(Of Label)(main_window, "LBwelcome").Text
    End Function

    <Fact>
    Public Sub A_fresh_install_gets_a_fourteen_day_trial_and_an_expired_trial_stays_trial()
        ' An empty id with expiry "NONE" counts as a fresh install. It gets id 0 and an expiry
        ' fourteen days ahead, and the 0.1-day margin allows for time passing during the call.
        store("", "NONE", "")
        main_window.set_version(reg)
        Assert.Equal(0, Global.DupChecker.DupChecker.PGregistrationid)
        Assert.InRange(CDate(Global.DupChecker.DupChecker.PGexpirationDate), Date.Now.AddDays(13.9), Date.Now.AddDays(14))
        Assert.Contains("TRIAL", welcome())
        ' An expiry three days past keeps trial status with the past date and is not reset to a
        ' new trial.
        store("", Date.Now.AddDays(-3).ToString, "")
        main_window.set_version(reg)
        Assert.Equal(0, Global.DupChecker.DupChecker.PGregistrationid)
        Assert.True(CDate(Global.DupChecker.DupChecker.PGexpirationDate) < Date.Now)
        Assert.Contains("TRIAL", welcome())
    End Sub

    <Fact>
    Public Sub A_registration_the_service_refuses_counts_an_attempt_and_then_turns_unverified()
        Dim messages As New List(Of String)
        store("7", Date.Now.AddDays(30).ToString, "3")
        ' answering collects the texts of the message boxes shown while set_version runs.
        answering(Function() call_private(main_window, "set_version", reg), messages)
        Assert.StartsWith("There was an error communicating to web service", messages(0))
        ' The stored count rises from 3 to 4, so 20 - 4 = 16 tries remain.
        Assert.Contains("You have: 16 tries remaining of 20", messages(1))
        Assert.Equal("4", reg.read_registry_value(Global.DupChecker.DupChecker.CNSTregistryhive, "_seltevan4", "", True))
        messages.Clear()
        ' With 20 attempts already stored, none remain. The check turns the registration id to -1.
        store("7", Date.Now.AddDays(30).ToString, "20")
        answering(Function() call_private(main_window, "set_version", reg), messages)
        Assert.StartsWith("Unable to verify software.  Please connect", messages.Last)
        Assert.Equal(-1, Global.DupChecker.DupChecker.PGregistrationid)
        Assert.Contains("UNVERIFIED", welcome())
        ' The fresh-install values from the first test are written back.
        store("", "NONE", "")
    End Sub

    <Fact>
    Public Sub Registration_fields_are_checked_in_order_with_the_codes_messages()
        Dim form As New Registration(main_window)
        ' ErrorProvider1 is a non-public instance property, so it is read through reflection.
        Dim errors = CType(form.GetType.GetProperty("ErrorProvider1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form), ErrorProvider)
        ' check runs a field's private Validating handler and returns the error text that the
        ' provider now holds for that field.
        Dim check = Function(name As String) As String
                        call_private(form, name & "_Validating", form, New CancelEventArgs)
                        Return errors.GetError(control_of(Of Control)(form, name))
                    End Function
        ' The key contains a space, which the check refuses.
        control_of(Of TextBox)(form, "TBexiskey").Text = "AB 12"
        Assert.Equal("Please enter a valid company id (key) with no spaces (blanks)", check("TBexiskey"))
        ' The company field is left empty, so the check reports it.
        Assert.Equal("Please enter a company name", check("TBcompany"))
        ' This address is refused, while the one set next is accepted.
        control_of(Of TextBox)(form, "TBemail").Text = "anna@nowhere"
        Assert.Equal("Please enter a valid email address.", check("TBemail"))
        control_of(Of TextBox)(form, "TBemail").Text = "anna@example.com"
        control_of(Of TextBox)(form, "TBemail2").Text = "ana@example.com"
        call_private(form, "TBemail2_Validating", form, New CancelEventArgs)
        ' Validating the second email reports the mismatch on the first box, TBemail, not on
        ' TBemail2.
        Assert.Equal("Emails do not match.", errors.GetError(control_of(Of Control)(form, "TBemail")))
    End Sub
End Class
