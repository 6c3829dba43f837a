<%-- Stand-in for the hospital application's sign-in page, which is not part of this project. --%>
<%@ Page Inherits="LoginStub" %>
<!DOCTYPE html>
<html>
<head><title>Sign in (stand-in)</title></head>
<body>
    <form method="post">
        User name: <input type="text" name="UserName" />
        Hospital code: <input type="text" name="HoCode" />
        <input type="submit" value="Sign in" />
    </form>
</body>
</html>
