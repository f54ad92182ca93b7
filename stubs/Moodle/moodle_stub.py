#!/usr/bin/env python3
"""Stand-in for a Moodle site's web services, as GarviLin.UniLibrary's MoodleIntegrationUser,
MoodleIntegrationCourse and MoodleIntegrationReport call them:
  /login/token.php?username=&password=&service=      -> {"token": ...}
  /webservice/rest/server.php?wstoken=&wsfunction=&moodlewsrestformat=json&...   (query string or form body)
with the functions core_user_create_users, core_user_get_users_by_field, core_user_delete_users,
core_role_assign_roles, core_cohort_create_cohorts, core_cohort_add_cohort_members,
core_course_get_categories, core_course_create_categories, core_course_create_courses,
core_course_delete_courses, core_course_get_courses_by_field, enrol_manual_enrol_users,
enrol_manual_unenrol_users and gradereport_user_get_grade_items. Errors come back as Moodle's do:
HTTP 200 with {"exception": ..., "errorcode": ..., "message": ...}.
It keeps the users, cohorts, categories, courses, enrolments, role assignments and grades it is sent, in
memory or in the JSON file --data names. Two calls of its own, for tests and for trying it out:
  GET  /stub/state                                   the whole store as JSON
  POST /stub/grade?courseid=&userid=&itemname=&grade=  a mark in a manual grade item (made when new)
Usage: python3 moodle_stub.py PORT [--data FILE] [--user NAME] [--password WORD]
It listens on 127.0.0.1:PORT. The web-service account defaults to admin / Moodle@2026.
"""
import argparse
import json
import os
import re
import secrets
import threading
import time
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import urlsplit, parse_qsl

LOCK = threading.Lock()
ROLES = {1: "manager", 2: "coursecreator", 3: "editingteacher", 4: "teacher", 5: "student",
         6: "guest", 7: "user", 8: "frontpage"}


class MoodleError(Exception):
    def __init__(self, errorcode, message, exception="invalid_parameter_exception", debuginfo=None):
        super().__init__(message)
        self.errorcode, self.message, self.exception, self.debuginfo = errorcode, message, exception, debuginfo

    def as_json(self):
        d = {"exception": self.exception, "errorcode": self.errorcode, "message": self.message}
        if self.debuginfo:
            d["debuginfo"] = self.debuginfo
        return d


def invalid(debuginfo):
    return MoodleError("invalidparameter", "Invalid parameter value detected", debuginfo=debuginfo)


def nest(pairs):
    """users[0][username]=a -> {"users": {"0": {"username": "a"}}}; lists stay dicts keyed by index."""
    root = {}
    for key, value in pairs:
        parts = re.findall(r"[^\[\]]+", key)
        if not parts:
            continue
        node = root
        for p in parts[:-1]:
            node = node.setdefault(p, {})
            if not isinstance(node, dict):
                raise invalid(f"{key}: bad structure")
        node[parts[-1]] = value
    return root


def as_list(params, name):
    v = params.get(name)
    if v is None:
        raise invalid(f"Missing required key in single structure: {name}")
    if not isinstance(v, dict) or not all(k.isdigit() for k in v):
        raise invalid(f"Only arrays accepted: {name}")
    return [v[k] for k in sorted(v, key=int)]


def as_int(v, name):
    if isinstance(v, int):
        return v
    if v is None or not re.fullmatch(r"-?\d+", str(v).strip()):
        raise invalid(f"{name} => Invalid parameter value detected: Integer expected, \"{v}\" given")
    return int(str(v).strip())


def need(d, name):
    v = d.get(name) if isinstance(d, dict) else None
    if v is None or (isinstance(v, str) and v.strip() == ""):
        raise invalid(f"Missing required key in single structure: {name}")
    return v


class Store:
    def __init__(self, path, user, password):
        self.path = path
        self.data = {"next_id": 100, "users": [], "tokens": {}, "cohorts": [], "cohort_members": [],
                     "categories": [{"id": 1, "name": "Miscellaneous", "idnumber": "", "description": "",
                                     "parent": 0, "timemodified": int(time.time())}],
                     "courses": [], "enrolments": [], "role_assignments": [], "grade_items": [], "grades": []}
        if path and os.path.exists(path):
            with open(path, encoding="utf-8") as f:
                self.data = json.load(f)
        if not any(u["username"] == user.lower() for u in self.data["users"]):
            self.data["users"].append(self.user_row({"username": user.lower(), "password": password,
                                                     "firstname": "Admin", "lastname": "User",
                                                     "email": "admin@moodle.example"}, 2))
        self.save()

    def new_id(self):
        self.data["next_id"] += 1
        return self.data["next_id"]

    def save(self):
        if self.path:
            tmp = self.path + ".tmp"
            with open(tmp, "w", encoding="utf-8") as f:
                json.dump(self.data, f, ensure_ascii=False, indent=1)
            os.replace(tmp, self.path)

    @staticmethod
    def user_row(u, uid):
        return {"id": uid, "username": u["username"], "password": u.get("password", ""),
                "firstname": u.get("firstname", ""), "lastname": u.get("lastname", ""),
                "fullname": (u.get("firstname", "") + " " + u.get("lastname", "")).strip(),
                "email": u.get("email", ""), "department": u.get("department", ""),
                "idnumber": u.get("idnumber", ""), "auth": u.get("auth", "manual"),
                "suspended": False, "confirmed": True, "firstaccess": 0, "lastaccess": 0}

    def user(self, uid):
        return next((u for u in self.data["users"] if u["id"] == uid), None)

    def course(self, cid):
        return next((c for c in self.data["courses"] if c["id"] == cid), None)

    def category(self, cid):
        return next((c for c in self.data["categories"] if c["id"] == cid), None)


def public_user(u):
    return {k: v for k, v in u.items() if k != "password"}


# ---- web-service functions: each takes the nested parameters and the store, returns what Moodle returns ----

def core_user_create_users(p, s):
    users = as_list(p, "users")
    names = set()
    for u in users:
        name = str(need(u, "username"))
        if name != name.lower():
            raise invalid("The username must be in lower case")
        if name in names or any(x["username"] == name for x in s.data["users"]):
            raise invalid(f"Username already exists: {name}")
        names.add(name)
        for f in ("firstname", "lastname", "email"):
            need(u, f)
        if str(u.get("createpassword", "0")) != "1" and not u.get("password"):
            raise invalid("Invalid password: you must provide a password, or set createpassword.")
    out = []
    for u in users:
        row = Store.user_row(u, s.new_id())
        s.data["users"].append(row)
        out.append({"id": row["id"], "username": row["username"]})
    return out


def core_user_get_users_by_field(p, s):
    field = str(need(p, "field"))
    if field not in ("id", "idnumber", "username", "email"):
        raise invalid(f"field => Invalid parameter value detected: {field}")
    values = [str(v) for v in as_list(p, "values")]
    return [public_user(u) for u in s.data["users"] if str(u.get(field, "")) in values]


def core_user_delete_users(p, s):
    ids = [as_int(v, "userids") for v in as_list(p, "userids")]
    for uid in ids:
        if s.user(uid) is None:
            raise MoodleError("invaliduser", "Invalid user", "moodle_exception")
    users = s.data["users"]
    s.data["users"] = [u for u in users if u["id"] not in ids]
    s.data["enrolments"] = [e for e in s.data["enrolments"] if e["userid"] not in ids]
    s.data["role_assignments"] = [r for r in s.data["role_assignments"] if r["userid"] not in ids]
    s.data["cohort_members"] = [m for m in s.data["cohort_members"] if m["userid"] not in ids]
    return None


def core_role_assign_roles(p, s):
    for a in as_list(p, "assignments"):
        roleid, userid = as_int(need(a, "roleid"), "roleid"), as_int(need(a, "userid"), "userid")
        if roleid not in ROLES:
            raise MoodleError("invalidrecord", "Can't find data record in database table role.", "dml_missing_record_exception")
        if s.user(userid) is None:
            raise MoodleError("invaliduser", "Invalid user", "moodle_exception")
        contextlevel = a.get("contextlevel", "")
        instanceid = a.get("instanceid", a.get("contextid", ""))
        row = {"roleid": roleid, "userid": userid, "contextlevel": contextlevel, "instanceid": instanceid}
        if row not in s.data["role_assignments"]:
            s.data["role_assignments"].append(row)
    return None


def core_cohort_create_cohorts(p, s):
    out = []
    for c in as_list(p, "cohorts"):
        name = str(need(c, "name"))
        idnumber = str(c.get("idnumber", ""))
        if idnumber and any(x["idnumber"] == idnumber for x in s.data["cohorts"]):
            raise invalid(f"Cohort idnumber already exists: {idnumber}")
        row = {"id": s.new_id(), "name": name, "idnumber": idnumber, "description": c.get("description", ""),
               "descriptionformat": 1, "visible": True, "theme": None, "categorytype": c.get("categorytype", {})}
        s.data["cohorts"].append(row)
        out.append({k: v for k, v in row.items() if k != "categorytype"})
    return out


def core_cohort_add_cohort_members(p, s):
    warnings = []
    for m in as_list(p, "members"):
        ct, ut = m.get("cohorttype", {}), m.get("usertype", {})
        ctype, cvalue = ct.get("type", ""), str(ct.get("value", ""))
        utype, uvalue = ut.get("type", ""), str(ut.get("value", ""))
        if ctype not in ("id", "idnumber") or utype not in ("id", "idnumber", "username"):
            raise invalid("Invalid cohort type or user type")
        cohort = next((c for c in s.data["cohorts"] if str(c[ctype]) == cvalue), None)
        user = next((u for u in s.data["users"] if str(u[utype]) == uvalue), None)
        if cohort is None:
            warnings.append({"item": "cohort", "itemid": cvalue, "warningcode": "1", "message": "Cohort not found"})
        elif user is None:
            warnings.append({"item": "user", "itemid": uvalue, "warningcode": "1", "message": "User not found"})
        else:
            row = {"cohortid": cohort["id"], "userid": user["id"]}
            if row not in s.data["cohort_members"]:
                s.data["cohort_members"].append(row)
    return {"warnings": warnings}


def category_out(c, s):
    depth, path, node = 0, "", c
    chain = []
    while node is not None:
        chain.insert(0, node["id"])
        node = s.category(node["parent"]) if node["parent"] else None
    depth, path = len(chain), "/" + "/".join(str(i) for i in chain)
    return {"id": c["id"], "name": c["name"], "idnumber": c.get("idnumber", ""), "description": c.get("description", ""),
            "descriptionformat": 1, "parent": c["parent"], "sortorder": c["id"] * 10000,
            "coursecount": sum(1 for x in s.data["courses"] if x["categoryid"] == c["id"]),
            "visible": 1, "visibleold": 1, "timemodified": c.get("timemodified", 0), "depth": depth, "path": path,
            "theme": ""}


def core_course_get_categories(p, s):
    return [category_out(c, s) for c in s.data["categories"]]


def core_course_create_categories(p, s):
    out = []
    for c in as_list(p, "categories"):
        name = str(need(c, "name"))
        parent = as_int(c.get("parent", 0), "parent")
        if parent != 0 and s.category(parent) is None:
            raise MoodleError("invalidrecord", "Can't find data record in database table course_categories.",
                              "dml_missing_record_exception")
        idnumber = str(c.get("idnumber", ""))
        if idnumber and any(x.get("idnumber") == idnumber for x in s.data["categories"]):
            raise MoodleError("categoryidnumbertaken", "ID number is already used for another category", "moodle_exception")
        row = {"id": s.new_id(), "name": name, "idnumber": idnumber, "description": c.get("description", ""),
               "parent": parent, "timemodified": int(time.time())}
        s.data["categories"].append(row)
        out.append({"id": row["id"], "name": row["name"]})
    return out


def core_course_create_courses(p, s):
    courses = as_list(p, "courses")
    rows = []
    for c in courses:
        fullname, shortname = str(need(c, "fullname")), str(need(c, "shortname"))
        categoryid = as_int(need(c, "categoryid"), "categoryid")
        if s.category(categoryid) is None:
            raise MoodleError("invalidrecord", "Can't find data record in database table course_categories.",
                              "dml_missing_record_exception")
        if any(x["shortname"] == shortname for x in s.data["courses"] + rows):
            raise MoodleError("shortnametaken", f"Short name is already used for another course ({shortname})",
                              "moodle_exception")
        startdate = as_int(c.get("startdate", int(time.time())), "startdate")
        enddate = as_int(c.get("enddate", 0), "enddate")
        if enddate and enddate < startdate:
            raise MoodleError("errorinvalidenddate", "The course end date must be after the start date.", "moodle_exception")
        rows.append({"id": 0, "fullname": fullname, "shortname": shortname, "categoryid": categoryid,
                     "idnumber": str(c.get("idnumber", "")), "startdate": startdate, "enddate": enddate})
    for r in rows:
        r["id"] = s.new_id()
        s.data["courses"].append(r)
    return [{"id": r["id"], "shortname": r["shortname"]} for r in rows]


def core_course_delete_courses(p, s):
    warnings = []
    for cid in [as_int(v, "courseids") for v in as_list(p, "courseids")]:
        if s.course(cid) is None:
            warnings.append({"item": "course", "itemid": cid, "warningcode": "unknowncourseidnumber",
                             "message": "Unknown course ID " + str(cid)})
            continue
        s.data["courses"] = [c for c in s.data["courses"] if c["id"] != cid]
        s.data["enrolments"] = [e for e in s.data["enrolments"] if e["courseid"] != cid]
        s.data["grade_items"] = [g for g in s.data["grade_items"] if g["courseid"] != cid]
    return {"warnings": warnings}


def course_out(c, s):
    cat = s.category(c["categoryid"])
    return {"id": c["id"], "fullname": c["fullname"], "displayname": c["fullname"], "shortname": c["shortname"],
            "categoryid": c["categoryid"], "categoryname": cat["name"] if cat else "", "idnumber": c.get("idnumber", ""),
            "startdate": c["startdate"], "enddate": c["enddate"], "visible": 1, "format": "topics"}


def core_course_get_courses_by_field(p, s):
    field, value = str(p.get("field", "")), str(p.get("value", ""))
    courses = s.data["courses"]
    if field == "":
        pass
    elif field in ("id", "category"):
        v = as_int(value, "value")
        courses = [c for c in courses if (c["id"] if field == "id" else c["categoryid"]) == v]
    elif field == "ids":
        ids = {as_int(x, "value") for x in value.split(",") if x.strip()}
        courses = [c for c in courses if c["id"] in ids]
    elif field in ("shortname", "idnumber"):
        courses = [c for c in courses if str(c.get(field, "")) == value]
    else:
        raise invalid(f"field => Invalid parameter value detected: {field}")
    return {"courses": [course_out(c, s) for c in courses], "warnings": []}


def enrol_manual_enrol_users(p, s):
    for e in as_list(p, "enrolments"):
        roleid, userid = as_int(need(e, "roleid"), "roleid"), as_int(need(e, "userid"), "userid")
        courseid = as_int(need(e, "courseid"), "courseid")
        if roleid not in ROLES:
            raise MoodleError("wsusercannotassign", "You don't have the permission to assign this role (%d) to this user (%d) in this course(%d)." % (roleid, userid, courseid), "moodle_exception")
        if s.user(userid) is None:
            raise MoodleError("invalidrecord", "Can't find data record in database table user.", "dml_missing_record_exception")
        if s.course(courseid) is None:
            raise MoodleError("invalidrecord", "Can't find data record in database table course.", "dml_missing_record_exception")
        old = next((x for x in s.data["enrolments"] if x["userid"] == userid and x["courseid"] == courseid), None)
        if old:
            old["roleid"] = roleid
        else:
            s.data["enrolments"].append({"roleid": roleid, "userid": userid, "courseid": courseid,
                                         "timestart": as_int(e.get("timestart", 0), "timestart")})
    return None


def enrol_manual_unenrol_users(p, s):
    for e in as_list(p, "enrolments"):
        userid, courseid = as_int(need(e, "userid"), "userid"), as_int(need(e, "courseid"), "courseid")
        if s.user(userid) is None:
            raise MoodleError("invalidrecord", "Can't find data record in database table user.", "dml_missing_record_exception")
        if s.course(courseid) is None:
            raise MoodleError("invalidrecord", "Can't find data record in database table course.", "dml_missing_record_exception")
        s.data["enrolments"] = [x for x in s.data["enrolments"] if not (x["userid"] == userid and x["courseid"] == courseid)]
    return None


def gradereport_user_get_grade_items(p, s):
    courseid = as_int(need(p, "courseid"), "courseid")
    course = s.course(courseid)
    if course is None:
        raise MoodleError("invalidrecord", "Can't find data record in database table course.", "dml_missing_record_exception")
    userid = as_int(p.get("userid", 0), "userid")
    enrolled = [e["userid"] for e in s.data["enrolments"] if e["courseid"] == courseid]
    if userid:
        if userid not in enrolled:
            raise MoodleError("notenrolled", "User is not enrolled in this course.", "moodle_exception")
        enrolled = [userid]
    items = [g for g in s.data["grade_items"] if g["courseid"] == courseid]
    usergrades = []
    for uid in enrolled:
        u = s.user(uid)
        gradeitems, total = [], None
        for g in items:
            mark = next((x["grade"] for x in s.data["grades"] if x["itemid"] == g["id"] and x["userid"] == uid), None)
            if mark is not None:
                total = (total or 0) + mark
            gradeitems.append({"id": g["id"], "itemname": g["itemname"], "itemtype": "manual", "itemmodule": None,
                               "iteminstance": 0, "itemnumber": 0, "idnumber": "", "categoryid": None,
                               "weightraw": None, "graderaw": mark, "gradeformatted": "" if mark is None else str(mark),
                               "grademin": 0, "grademax": 10, "feedback": ""})
        gradeitems.append({"id": courseid * 1000, "itemname": None, "itemtype": "course", "itemmodule": None,
                           "iteminstance": courseid, "itemnumber": 0, "idnumber": "", "categoryid": None,
                           "weightraw": None, "graderaw": total, "gradeformatted": "" if total is None else str(total),
                           "grademin": 0, "grademax": 10 * max(1, len(items)), "feedback": ""})
        usergrades.append({"courseid": courseid, "courseidnumber": course.get("idnumber", ""), "userid": uid,
                           "userfullname": u["fullname"] if u else "", "useridnumber": u["idnumber"] if u else "",
                           "maxdepth": 2, "gradeitems": gradeitems})
    return {"usergrades": usergrades, "warnings": []}


FUNCTIONS = {f.__name__: f for f in (
    core_user_create_users, core_user_get_users_by_field, core_user_delete_users, core_role_assign_roles,
    core_cohort_create_cohorts, core_cohort_add_cohort_members, core_course_get_categories,
    core_course_create_categories, core_course_create_courses, core_course_delete_courses,
    core_course_get_courses_by_field, enrol_manual_enrol_users, enrol_manual_unenrol_users,
    gradereport_user_get_grade_items)}


class Handler(BaseHTTPRequestHandler):
    protocol_version = "HTTP/1.1"  # answers "Expect: 100-continue" at once, as .NET's WebClient asks for it

    def log_message(self, fmt, *args):
        pass

    def reply(self, obj, status=200):
        data = json.dumps(obj, ensure_ascii=False).encode("utf-8")
        self.send_response(status)
        self.send_header("Content-Type", "application/json; charset=utf-8")
        self.send_header("Content-Length", str(len(data)))
        self.end_headers()
        self.wfile.write(data)

    def params(self):
        url = urlsplit(self.path)
        pairs = parse_qsl(url.query, keep_blank_values=True)
        n = int(self.headers.get("Content-Length") or 0)
        body = self.rfile.read(n) if n > 0 else b""
        if "application/x-www-form-urlencoded" in (self.headers.get("Content-Type") or "") and body:
            pairs += parse_qsl(body.decode("utf-8"), keep_blank_values=True)
        return url.path, pairs

    def handle_any(self):
        path, pairs = self.params()
        s = self.server.store
        flat = dict(pairs)
        with LOCK:
            if path == "/login/token.php":
                name, word = flat.get("username", "").lower(), flat.get("password", "")
                u = next((x for x in s.data["users"] if x["username"] == name), None)
                if u is None or u["password"] == "" or u["password"] != word:
                    return self.reply({"error": "Invalid login, please try again", "errorcode": "invalidlogin",
                                       "stacktrace": None, "debuginfo": None, "reproductionlink": None})
                token = next((t for t, uid in s.data["tokens"].items() if uid == u["id"]), None)
                if token is None:
                    token = secrets.token_hex(16)
                    s.data["tokens"][token] = u["id"]
                    s.save()
                return self.reply({"token": token, "privatetoken": None})
            if path == "/webservice/rest/server.php":
                try:
                    if flat.get("wstoken", "") not in s.data["tokens"]:
                        raise MoodleError("invalidtoken", "Invalid token - token not found", "moodle_exception")
                    if flat.get("moodlewsrestformat", "xml") != "json":
                        raise MoodleError("invalidparameter", "This stand-in answers in JSON only (moodlewsrestformat=json)")
                    fn = FUNCTIONS.get(flat.get("wsfunction", ""))
                    if fn is None:
                        raise MoodleError("invalidrecord", "Can't find data record in database table external_functions.",
                                          "dml_missing_record_exception")
                    params = nest((k, v) for k, v in pairs
                                  if k not in ("wstoken", "wsfunction", "moodlewsrestformat"))
                    result = fn(params, s)
                    s.save()
                    return self.reply(result)
                except MoodleError as e:
                    return self.reply(e.as_json())
            if path == "/stub/state":
                return self.reply({k: v for k, v in s.data.items()})
            if path == "/stub/grade" and self.command.upper() == "POST":
                try:
                    courseid, userid = as_int(flat.get("courseid"), "courseid"), as_int(flat.get("userid"), "userid")
                    itemname = str(need(flat, "itemname"))
                    grade = flat.get("grade", "")
                    grade = None if grade == "" else float(grade)
                    if s.course(courseid) is None or s.user(userid) is None:
                        raise invalid("unknown course or user")
                    item = next((g for g in s.data["grade_items"] if g["courseid"] == courseid and g["itemname"] == itemname), None)
                    if item is None:
                        item = {"id": s.new_id(), "courseid": courseid, "itemname": itemname}
                        s.data["grade_items"].append(item)
                    s.data["grades"] = [x for x in s.data["grades"] if not (x["itemid"] == item["id"] and x["userid"] == userid)]
                    if grade is not None:
                        s.data["grades"].append({"itemid": item["id"], "userid": userid, "grade": grade})
                    s.save()
                    return self.reply({"itemid": item["id"]})
                except (MoodleError, ValueError) as e:
                    return self.reply({"exception": "invalid_parameter_exception", "errorcode": "invalidparameter",
                                       "message": str(e)})
        self.reply({"error": "Not found: " + path}, 404)

    do_GET = do_POST = do_get = do_post = handle_any  # the code asks for the method in lower case ("post")


def main():
    p = argparse.ArgumentParser(description="Stand-in for a Moodle site's web-service endpoint.")
    p.add_argument("port", type=int)
    p.add_argument("--data", default="")
    p.add_argument("--user", default="admin")
    p.add_argument("--password", default="Moodle@2026")
    a = p.parse_args()
    server = ThreadingHTTPServer(("127.0.0.1", a.port), Handler)
    server.store = Store(a.data, a.user, a.password)
    print(f"Moodle stand-in on http://127.0.0.1:{a.port}" + (f", data {a.data}" if a.data else ""), flush=True)
    try:
        server.serve_forever()
    except KeyboardInterrupt:
        pass


if __name__ == "__main__":
    main()
