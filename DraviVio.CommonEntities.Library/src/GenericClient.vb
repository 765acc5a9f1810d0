Imports System.Web

''' <summary>
''' Base class for all service clients. Deriving from MarshalByRefObject means remote callers
''' hold a proxy, not a copy. The object's lifetime follows the lease set in
''' InitializeLifetimeService.
''' </summary>
Public MustInherit Class GenericClient
    Inherits MarshalByRefObject

    Private _trackingID As String

    ''' <summary>
    ''' Gets or sets tracking ID
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property TrackingID() As String
        Get
            Return _trackingID

        End Get
        Set(ByVal value As String)
            _trackingID = value
        End Set
    End Property

    ''' <summary>
    ''' Initializes tracking ID
    ''' </summary>
    ''' <param name="trackingid"></param>
    ''' <remarks></remarks>
    Public Function Initialize(ByVal trackingid As String) As String
        ' Only Nothing triggers a fresh GUID. Any other value, even an empty string, is kept
        ' as the tracking ID.
        If Not trackingid Is Nothing Then
            _trackingID = trackingid
        Else
            _trackingID = Guid.NewGuid.ToString
        End If

        ' The ID in use is returned, so a caller that passed Nothing learns the generated one.
        Return _trackingID
    End Function

    Public Function Destroy(ByVal trackingid As String) As Boolean
        ' This needs a live HttpContext and throws outside a request. The entry removed is the
        ' one keyed by the tracking ID passed in.
        HttpContext.Current.Application.Remove(trackingid)
        Return True

    End Function

    ''' <summary>
    ''' abstract function that will be implemented locally;
    ''' Rebuilds tracking ID stored variables from memory
    ''' </summary>
    ''' <remarks></remarks>
    Protected MustOverride Sub PopulateLocalVariables(ByVal trackingID As String)
    Protected ReadOnly Property Session(ByVal key As String) As Object
        ''' <summary>
        '''  gets session varaible from either memory or from default persistance location;
        ''' </summary>
        ''' <value></value>
        ''' <remarks></remarks>

        Get
            '' this function will retrive session variable;
            Try
                ' Nothing is returned when there is no request, no session state, or no value
                ' under the key.
                If Not HttpContext.Current Is Nothing Then
                    If Not HttpContext.Current.Session Is Nothing Then
                        Dim tempSessionContainer As New Object
                        tempSessionContainer = HttpContext.Current.Session.Item(key)
                        If tempSessionContainer Is Nothing Then
                            Return Nothing
                        Else
                            ' A stored value that is not a Dictionary(Of String, Object) fails
                            ' this conversion and the exception propagates. Anything written
                            ' with SetSession must have that type to be read back here.
                            Dim key_value_container As Dictionary(Of String, Object) = tempSessionContainer
                            Return key_value_container
                        End If
                    Else
                        Return Nothing
                    End If
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Get
    End Property


    Protected Sub SetSession(ByVal key As String, ByVal value As Object)
        Try
            ' Unlike the Session reader, this does not check for a request or a session. If
            ' either is missing the call throws.
            HttpContext.Current.Session.Item(key) = value
        Catch ex As Exception

            Throw ex
        End Try

    End Sub
    Public Overrides Function InitializeLifetimeService() As Object
        Dim lease As System.Runtime.Remoting.Lifetime.ILease = DirectCast(MyBase.InitializeLifetimeService(), System.Runtime.Remoting.Lifetime.ILease)
        ' A lease can be configured only while it is in its Initial state. Later calls return
        ' it unchanged.
        If lease.CurrentState = System.Runtime.Remoting.Lifetime.LeaseState.Initial Then
            ' An object that is never called is released about one minute after activation.
            ' Each call raises the remaining lease to at least two seconds. Sponsors get two
            ' minutes to answer a renewal request.
            lease.InitialLeaseTime = TimeSpan.FromMinutes(1)
            lease.SponsorshipTimeout = TimeSpan.FromMinutes(2)
            lease.RenewOnCallTime = TimeSpan.FromSeconds(2)

        End If
        Return lease
    End Function

    Private Sub PersistSession(ByVal ID As String,
                              ByVal ManagerKey As String,
                              ByVal SessionValue As Object)

    End Sub

    Private Function RetriveSession(ByVal ID As String,
                                   ByVal ManagerKey As String) As Object

        Return Nothing

    End Function

    Private Sub RemoveSession(ByVal ID As String)

    End Sub

    ''' <summary>
    ''' Cache Magauement;
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GenerateContentCacheExpirationDate() As DateTime
        '' this function will replace existing web.config function in Access cache Manaement

        Try
            ' By default content is cached for 2 days plus 3 hours. Application values
            ' override each part separately.
            Dim NumOfDaysToCache As Integer = 2
            Dim NumOfHoursToCache As Integer = 3

            If HttpContext.Current.Application("NUM_OF_DAYS_TO_CACHE") Is Nothing Then
                NumOfDaysToCache = 2
            Else
                Try
                    ' The assignment converts the stored value to Integer. A value that cannot
                    ' be converted throws here and falls back to the default.
                    NumOfDaysToCache = HttpContext.Current.Application("NUM_OF_DAYS_TO_CACHE")
                Catch ex As Exception
                    NumOfDaysToCache = 2
                End Try

            End If

            If HttpContext.Current.Application("NUM_OF_HOURS_TO_CACHE") Is Nothing Then
                NumOfHoursToCache = 3

            Else
                Try
                    NumOfHoursToCache = HttpContext.Current.Application("NUM_OF_HOURS_TO_CACHE")
                Catch ex As Exception
                    NumOfHoursToCache = 3
                End Try

            End If

            Dim currentTime As DateTime = Now()
            Dim midnightToday As DateTime = Date.Today
            ' The cutoff follows NUM_OF_HOURS_TO_CACHE (03:00 with the defaults).
            Dim pastCutoff As Boolean = currentTime > midnightToday.AddHours(NumOfHoursToCache)
            Dim expiration As DateTime

            ' After the cutoff the expiry is today's midnight plus the day count plus the hour
            ' count. With the defaults at 10:00, that is 03:00 two days later.
            If pastCutoff = True Then
                expiration = Date.Today.AddDays(NumOfDaysToCache).AddHours(NumOfHoursToCache)
            Else
                ' At or before the cutoff only the hours are added to today's midnight. With the
                ' defaults at 01:30, that is 03:00 today.
                expiration = Date.Today.AddHours(NumOfHoursToCache)
            End If


            Return expiration

        Catch ex As Exception

            ' Any failure, such as having no current HttpContext, yields the fixed default of
            ' today plus 2 days plus 3 hours.
            Return Date.Today.AddDays(2).AddHours(3)
        End Try
    End Function
End Class
