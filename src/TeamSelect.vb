''' <summary>
''' Team picker form that lets the user choose one of thirty clubs by clicking its control. When the
''' form loads, one ToolTip is created and each team control gets its full team name as hover text.
''' Each control's Click handler writes that same full name into SelectTeam and then closes the
''' form. The caller reads the choice afterwards through TeamSelection. If the form is closed
''' without a team being clicked, SelectTeam is never assigned and stays Nothing, so callers must
''' allow for that.
''' </summary>
Public Class TeamSelect
    ''' <summary>
    ''' Holds the full team name of the last clicked control. Only the Click handlers and the
    ''' TeamSelection setter write it.
    ''' </summary>
    Dim SelectTeam As String
    ''' <summary>
    ''' The property has no declared type, so it is Object. Its getter returns the String field. Its
    ''' setter assigns whatever it is given straight into that field, which depends on implicit
    ''' conversion to String.
    ''' </summary>
    Public Property TeamSelection()
        Get
            Return SelectTeam
        End Get
        Set(ByVal value)
            SelectTeam = value
        End Set
    End Property

    ''' <summary>
    ''' Runs once when the form loads. It only sets up hover text and does not change SelectTeam.
    ''' </summary>
    Private Sub TeamSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A single ToolTip instance serves every team control. It is local, so nothing outside
        ' this handler can change its settings later.
        Dim toolTip As New ToolTip()

        ' Delays are in milliseconds. A tip appears after half a second of hovering, takes one
        ' second to reappear when the pointer moves to another control, and hides itself after one
        ' second.
        toolTip.InitialDelay = 500
        toolTip.ReshowDelay = 1000
        toolTip.AutoPopDelay = 1000

        ' Force the ToolTip text to be displayed whether or not the form is active.
        toolTip.ShowAlways = True

        ' Red 255, green 255 and blue 128 give a pale yellow background for the tips.
        toolTip.BackColor = Color.FromArgb(255, 255, 128)

        ' The first block covers the fourteen American League clubs. Each text matches the string
        ' that the control's Click handler stores.
        toolTip.SetToolTip(Orioles, "Baltimore Orioles")
        toolTip.SetToolTip(RedSox, "Boston Red Sox")
        toolTip.SetToolTip(Yankees, "New York Yankees")
        toolTip.SetToolTip(Rays, "Tampa Bay Rays")
        toolTip.SetToolTip(Jays, "Toronto Blue Jays")
        toolTip.SetToolTip(WhiteSox, "Chicago White Sox")
        toolTip.SetToolTip(Indians, "Cleveland Indians")
        toolTip.SetToolTip(Tigers, "Detroit Tigers")
        toolTip.SetToolTip(Royals, "Kansas City Royals")
        toolTip.SetToolTip(Twins, "Minnesota Twins")
        toolTip.SetToolTip(Angels, "Los Angeles Angels")
        toolTip.SetToolTip(Athletics, "Oakland Athletics")
        toolTip.SetToolTip(Mariners, "Seattle Mariners")
        toolTip.SetToolTip(Rangers, "Texas Rangers")

        ' The second block covers the sixteen National League clubs. It keeps the same
        ' text-to-handler match as the first block.
        toolTip.SetToolTip(Braves, "Atlanta Braves")
        toolTip.SetToolTip(Nationals, "Washington Nationals")
        toolTip.SetToolTip(Mets, "New York Mets")
        toolTip.SetToolTip(Phillies, "Philadelphia Phillies")
        toolTip.SetToolTip(Marlins, "Florida Marlins")
        toolTip.SetToolTip(Brewers, "Milwaukee Brewers")
        toolTip.SetToolTip(Cubs, "Chicago Cubs")
        toolTip.SetToolTip(Reds, "Cincinnati Reds")
        toolTip.SetToolTip(Astros, "Houston Astros")
        toolTip.SetToolTip(Pirates, "Pittsburgh Pirates")
        toolTip.SetToolTip(Cardinals, "St. Louis Cardinals")
        toolTip.SetToolTip(Dodgers, "Los Angeles Dodgers")
        toolTip.SetToolTip(Padres, "San Diego Padres")
        toolTip.SetToolTip(Giants, "San Francisco Giants")
        toolTip.SetToolTip(Rockies, "Colorado Rockies")
        toolTip.SetToolTip(Diamondbacks, "Arizona Diamondbacks")

        ' Activate the ToolTip control.
        toolTip.Active = True
    End Sub

    ''' <summary>
    ''' Every Click handler below follows the same two steps. It stores the team's full name, then
    ''' closes the form. Any new team control needs both a SetToolTip line in the Load handler and a
    ''' handler like this one.
    ''' </summary>
    Private Sub Orioles_Click(sender As System.Object, e As System.EventArgs) Handles Orioles.Click
        ' The field is assigned before Close so the value is already in place when the form's
        ' closing events run and when the caller reads TeamSelection.
        SelectTeam = "Baltimore Orioles"
        Me.Close()
    End Sub

    Private Sub RedSox_Click(sender As System.Object, e As System.EventArgs) Handles RedSox.Click
        SelectTeam = "Boston Red Sox"
        Me.Close()
    End Sub

    Private Sub Yankees_Click(sender As System.Object, e As System.EventArgs) Handles Yankees.Click
        SelectTeam = "New York Yankees"
        Me.Close()
    End Sub

    Private Sub Rays_Click(sender As System.Object, e As System.EventArgs) Handles Rays.Click
        SelectTeam = "Tampa Bay Rays"
        Me.Close()
    End Sub

    Private Sub Jays_Click(sender As System.Object, e As System.EventArgs) Handles Jays.Click
        SelectTeam = "Toronto Blue Jays"
        Me.Close()
    End Sub

    Private Sub WhiteSox_Click(sender As System.Object, e As System.EventArgs) Handles WhiteSox.Click
        SelectTeam = "Chicago White Sox"
        Me.Close()
    End Sub

    Private Sub Indians_Click(sender As System.Object, e As System.EventArgs) Handles Indians.Click
        SelectTeam = "Cleveland Indians"
        Me.Close()
    End Sub

    Private Sub Tigers_Click(sender As System.Object, e As System.EventArgs) Handles Tigers.Click
        SelectTeam = "Detroit Tigers"
        Me.Close()
    End Sub

    Private Sub Royals_Click(sender As System.Object, e As System.EventArgs) Handles Royals.Click
        SelectTeam = "Kansas City Royals"
        Me.Close()
    End Sub

    Private Sub Twins_Click(sender As System.Object, e As System.EventArgs) Handles Twins.Click
        SelectTeam = "Minnesota Twins"
        Me.Close()
    End Sub

    Private Sub Angels_Click(sender As System.Object, e As System.EventArgs) Handles Angels.Click
        SelectTeam = "Los Angeles Angels"
        Me.Close()
    End Sub

    Private Sub Athletics_Click(sender As System.Object, e As System.EventArgs) Handles Athletics.Click
        SelectTeam = "Oakland Athletics"
        Me.Close()
    End Sub

    Private Sub Mariners_Click(sender As System.Object, e As System.EventArgs) Handles Mariners.Click
        SelectTeam = "Seattle Mariners"
        Me.Close()
    End Sub

    Private Sub Rangers_Click(sender As System.Object, e As System.EventArgs) Handles Rangers.Click
        SelectTeam = "Texas Rangers"
        Me.Close()
    End Sub

    ''' <summary>
    ''' The National League handlers start here. They work exactly like the ones above.
    ''' </summary>
    Private Sub Braves_Click(sender As System.Object, e As System.EventArgs) Handles Braves.Click
        SelectTeam = "Atlanta Braves"
        Me.Close()
    End Sub

    Private Sub Nationals_Click(sender As System.Object, e As System.EventArgs) Handles Nationals.Click
        SelectTeam = "Washington Nationals"
        Me.Close()
    End Sub

    Private Sub Mets_Click(sender As System.Object, e As System.EventArgs) Handles Mets.Click
        SelectTeam = "New York Mets"
        Me.Close()
    End Sub

    Private Sub Phillies_Click(sender As System.Object, e As System.EventArgs) Handles Phillies.Click
        SelectTeam = "Philadelphia Phillies"
        Me.Close()
    End Sub

    Private Sub Marlins_Click(sender As System.Object, e As System.EventArgs) Handles Marlins.Click
        ' The text stored here must stay identical to the tooltip text at the Marlins entry, since
        ' both describe the same control.
        SelectTeam = "Florida Marlins"
        Me.Close()
    End Sub

    Private Sub Brewers_Click(sender As System.Object, e As System.EventArgs) Handles Brewers.Click
        SelectTeam = "Milwaukee Brewers"
        Me.Close()
    End Sub

    Private Sub Cubs_Click(sender As System.Object, e As System.EventArgs) Handles Cubs.Click
        SelectTeam = "Chicago Cubs"
        Me.Close()
    End Sub

    Private Sub Reds_Click(sender As System.Object, e As System.EventArgs) Handles Reds.Click
        SelectTeam = "Cincinnati Reds"
        Me.Close()
    End Sub

    Private Sub Astros_Click(sender As System.Object, e As System.EventArgs) Handles Astros.Click
        SelectTeam = "Houston Astros"
        Me.Close()
    End Sub

    Private Sub Pirates_Click(sender As System.Object, e As System.EventArgs) Handles Pirates.Click
        SelectTeam = "Pittsburgh Pirates"
        Me.Close()
    End Sub

    Private Sub Cardinals_Click(sender As System.Object, e As System.EventArgs) Handles Cardinals.Click
        SelectTeam = "St. Louis Cardinals"
        Me.Close()
    End Sub

    Private Sub Dodgers_Click(sender As System.Object, e As System.EventArgs) Handles Dodgers.Click
        SelectTeam = "Los Angeles Dodgers"
        Me.Close()
    End Sub

    Private Sub Padres_Click(sender As System.Object, e As System.EventArgs) Handles Padres.Click
        SelectTeam = "San Diego Padres"
        Me.Close()
    End Sub

    Private Sub Giants_Click(sender As System.Object, e As System.EventArgs) Handles Giants.Click
        SelectTeam = "San Francisco Giants"
        Me.Close()
    End Sub

    Private Sub Rockies_Click(sender As System.Object, e As System.EventArgs) Handles Rockies.Click
        SelectTeam = "Colorado Rockies"
        Me.Close()
    End Sub

    ''' <summary>
    ''' The last handler. Clicking it stores "Arizona Diamondbacks" and closes the form, the same as
    ''' every other team.
    ''' </summary>
    Private Sub Diamondbacks_Click(sender As System.Object, e As System.EventArgs) Handles Diamondbacks.Click
        SelectTeam = "Arizona Diamondbacks"
        Me.Close()
    End Sub

End Class
