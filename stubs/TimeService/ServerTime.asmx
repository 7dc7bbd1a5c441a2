<%-- Stand-in for the time service: the class is TimeServiceStub.ServerTime in this application's bin/. --%>
<%@ WebService Class="TimeServiceStub.ServerTime" %>
