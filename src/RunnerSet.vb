''' <summary>
''' Lets the user choose which players stand on first, second and third base. The caller fills
''' Runner before the form is shown, and Load reads it to build three identical candidate lists.
''' Each list holds a fixed first entry and then every non-empty name from the bases and Pre1 to
''' Pre5. Button1 writes the three chosen texts back into InputData's runner and closes the form.
''' Button2 closes without writing anything.
''' </summary>
Public Class RunnerSet
    ''' <summary>
    ''' Load reads this field, so the caller must set it before the form loads; Button1 writes to
    ''' InputData.Runner, not to this field.
    ''' </summary>
    Friend Runner As Runners
    ''' <summary>
    ''' The three current base occupants plus up to five other candidate names; an empty string
    ''' means no entry.
    ''' </summary>
    Structure Runners
        Friend FirstBase As String
        Friend SecondBase As String
        Friend ThirdBase As String
        Friend Pre1Batter As String
        Friend Pre2Batter As String
        Friend Pre3Batter As String
        Friend Pre4Batter As String
        Friend Pre5Batter As String
        Friend Target As String
    End Structure

    Private Sub RunnerSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each list begins with the same fixed entry, so a base can be set to it even when no
        ' runner is named.
        ComboBox1.Items.Add("なし")
        ComboBox2.Items.Add("なし")
        ComboBox3.Items.Add("なし")

        ' Names are added in order, bases first and then Pre1 to Pre5, skipping empty ones;
        ' duplicates are kept, so a name held in two fields appears twice.
        If Runner.FirstBase <> "" Then
            ComboBox1.Items.Add(Runner.FirstBase)
        End If
        If Runner.SecondBase <> "" Then
            ComboBox1.Items.Add(Runner.SecondBase)
        End If
        If Runner.ThirdBase <> "" Then
            ComboBox1.Items.Add(Runner.ThirdBase)
        End If
        If Runner.Pre1Batter <> "" Then
            ComboBox1.Items.Add(Runner.Pre1Batter)
        End If
        If Runner.Pre2Batter <> "" Then
            ComboBox1.Items.Add(Runner.Pre2Batter)
        End If
        If Runner.Pre3Batter <> "" Then
            ComboBox1.Items.Add(Runner.Pre3Batter)
        End If
        If Runner.Pre4Batter <> "" Then
            ComboBox1.Items.Add(Runner.Pre4Batter)
        End If
        If Runner.Pre5Batter <> "" Then
            ComboBox1.Items.Add(Runner.Pre5Batter)
        End If

        ' Second base gets the same candidates in the same order.
        If Runner.FirstBase <> "" Then
            ComboBox2.Items.Add(Runner.FirstBase)
        End If
        If Runner.SecondBase <> "" Then
            ComboBox2.Items.Add(Runner.SecondBase)
        End If
        If Runner.ThirdBase <> "" Then
            ComboBox2.Items.Add(Runner.ThirdBase)
        End If
        If Runner.Pre1Batter <> "" Then
            ComboBox2.Items.Add(Runner.Pre1Batter)
        End If
        If Runner.Pre2Batter <> "" Then
            ComboBox2.Items.Add(Runner.Pre2Batter)
        End If
        If Runner.Pre3Batter <> "" Then
            ComboBox2.Items.Add(Runner.Pre3Batter)
        End If
        If Runner.Pre4Batter <> "" Then
            ComboBox2.Items.Add(Runner.Pre4Batter)
        End If
        If Runner.Pre5Batter <> "" Then
            ComboBox2.Items.Add(Runner.Pre5Batter)
        End If

        If Runner.FirstBase <> "" Then
            ComboBox3.Items.Add(Runner.FirstBase)
        End If
        If Runner.SecondBase <> "" Then
            ComboBox3.Items.Add(Runner.SecondBase)
        End If
        If Runner.ThirdBase <> "" Then
            ComboBox3.Items.Add(Runner.ThirdBase)
        End If
        If Runner.Pre1Batter <> "" Then
            ComboBox3.Items.Add(Runner.Pre1Batter)
        End If
        If Runner.Pre2Batter <> "" Then
            ComboBox3.Items.Add(Runner.Pre2Batter)
        End If
        If Runner.Pre3Batter <> "" Then
            ComboBox3.Items.Add(Runner.Pre3Batter)
        End If
        If Runner.Pre4Batter <> "" Then
            ComboBox3.Items.Add(Runner.Pre4Batter)
        End If
        If Runner.Pre5Batter <> "" Then
            ComboBox3.Items.Add(Runner.Pre5Batter)
        End If

        ' Setting Text rather than an index makes an empty base show a blank box, not the fixed
        ' first entry.
        ComboBox1.Text = Runner.FirstBase
        ComboBox2.Text = Runner.SecondBase
        ComboBox3.Text = Runner.ThirdBase

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each box's text is stored as shown, whether picked or typed, and that includes a blank or
    ''' the fixed entry.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        With InputData
            .Runner.FirstBase = ComboBox1.Text
            .Runner.SecondBase = ComboBox2.Text
            .Runner.ThirdBase = ComboBox3.Text
        End With
        Me.Close()
    End Sub
End Class
